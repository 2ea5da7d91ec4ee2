#!/usr/bin/env bash
# Builds and runs the tests: installs what the machine lacks, starts PostgreSQL on 127.0.0.1.
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/install.sh
CAS_DB_NAME=cas_test bash scripts/database.sh
export CAS_CONNECTION="Host=127.0.0.1;Port=${CAS_DB_PORT:-5432};Username=cas;Password=cas;Database=cas_test"
dotnet test tests/App.Tests
