#!/usr/bin/env bash
# Starts PostgreSQL on 127.0.0.1 (port CAS_DB_PORT, 5432) and makes the role cas and the
# database cas (CAS_DB_NAME); with --load, loads db/schema.sql and, into an empty database,
# stubs/sample-data.sql.
set -euo pipefail
cd "$(dirname "$0")/.."
port=${CAS_DB_PORT:-5432}
name=${CAS_DB_NAME:-cas}
version=$(ls /usr/lib/postgresql | sort -n | tail -1)
pg_lsclusters -h | grep -q "^$version main" || pg_createcluster "$version" main >/dev/null
# pg_conftool would write 127.0.0.1 unquoted, which PostgreSQL cannot read.
sed -i "s/^#\?listen_addresses\s*=.*/listen_addresses = '127.0.0.1'/" "/etc/postgresql/$version/main/postgresql.conf"
pg_conftool -s "$version" main set port "$port"
# A server killed with the machine still counts as running until it is reaped: start it until it answers.
for try in $(seq 15); do
    pg_isready -q -h 127.0.0.1 -p "$port" && break
    pg_ctlcluster "$version" main status >/dev/null 2>&1 || pg_ctlcluster "$version" main start || true
    sleep 1
done
as_postgres() { su postgres -c "psql -p $port -qtAX -v ON_ERROR_STOP=1 -c \"$1\""; }
[ "$(as_postgres "SELECT 1 FROM pg_roles WHERE rolname = 'cas'")" = 1 ] || as_postgres "CREATE ROLE cas LOGIN CREATEDB PASSWORD 'cas'"
[ "$(as_postgres "SELECT 1 FROM pg_database WHERE datname = '$name'")" = 1 ] || as_postgres "CREATE DATABASE $name OWNER cas"
if [ "${1:-}" = --load ]; then
    export PGPASSWORD=cas
    psql_cas() { psql -h 127.0.0.1 -p "$port" -U cas -d "$name" -qtAX -v ON_ERROR_STOP=1 "$@"; }
    if [ "$(psql_cas -c "SELECT to_regclass('issue_master') IS NULL")" = t ]; then
        psql_cas -f db/schema.sql
    fi
    if [ "$(psql_cas -c "SELECT COUNT(*) FROM hospital")" = 0 ]; then
        psql_cas -f stubs/sample-data.sql
    fi
fi
