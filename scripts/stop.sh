#!/usr/bin/env bash
# Stops what scripts/start.sh started (PostgreSQL keeps running).
cd "$(dirname "$0")/.."
[ -f .run/nginx.pid ] && nginx -c "$PWD/.run/nginx.conf" -s stop 2>/dev/null
[ -f .run/fastcgi.pid ] && kill "$(cat .run/fastcgi.pid)" 2>/dev/null
rm -f .run/fastcgi.pid
exit 0
