#!/usr/bin/env bash
# Stand-in for the ORCA database server: a local PostgreSQL 15 on 127.0.0.1:5432 with the
# database orca (user orca, no password) loaded from orca.sql. A server already answering on
# that port is reused. "start.sh stop" stops the one that this script started.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
bin=/usr/lib/postgresql/15/bin
data=/var/tmp/orca-stub-pg
as_pg() { if [ "$(id -u)" = 0 ]; then su postgres -s /bin/sh -c "$*"; else sh -c "$*"; fi; }

if [ "${1:-}" = stop ]; then
  as_pg "$bin/pg_ctl -D $data -m fast stop" || true
  exit 0
fi
if ! "$bin/pg_isready" -q -h 127.0.0.1 -p 5432; then
  mkdir -p /var/run/postgresql "$data"
  chown postgres:postgres /var/run/postgresql "$data" 2>/dev/null || true
  [ -f "$data/PG_VERSION" ] || as_pg "$bin/initdb -D $data -A trust -E UTF8 --no-locale >/dev/null"
  as_pg "$bin/pg_ctl -D $data -l $data/server.log -w -o '-c listen_addresses=127.0.0.1 -p 5432 -k /var/run/postgresql' start >/dev/null"
fi
as_pg "psql -q -h /var/run/postgresql -p 5432 -d postgres -v ON_ERROR_STOP=1" <<'SQL'
SELECT 'CREATE ROLE orca LOGIN' WHERE NOT EXISTS (SELECT FROM pg_roles WHERE rolname = 'orca')\gexec
SELECT 'CREATE DATABASE orca OWNER orca ENCODING ''UTF8'' TEMPLATE template0' WHERE NOT EXISTS (SELECT FROM pg_database WHERE datname = 'orca')\gexec
SQL
as_pg "psql -q -h /var/run/postgresql -p 5432 -d orca -U orca -v ON_ERROR_STOP=1" < "$here/orca.sql"
echo "ORCA stand-in ready on 127.0.0.1:5432"
