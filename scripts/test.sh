#!/usr/bin/env bash
# Builds and runs the tests: installs what the machine lacks, starts PostgreSQL and the site on
# 127.0.0.1 (the site and the tests share the database cas_test), and stops the site after.
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/install.sh
CAS_DB_NAME=cas_test bash scripts/database.sh
export CAS_CONNECTION="Host=127.0.0.1;Port=${CAS_DB_PORT:-5432};Username=cas;Password=cas;Database=cas_test"
export CAS_SITE_URL="http://127.0.0.1:${CAS_HTTP_PORT:-8080}"
bash scripts/start.sh --background
trap 'bash scripts/stop.sh' EXIT
dotnet test tests/App.Tests
