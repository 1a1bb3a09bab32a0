#!/usr/bin/env bash
# Brings PostgreSQL up on 127.0.0.1:5432 (a cluster of its own, run as the postgres user) and
# creates the h7630dk role and database from src/H7630DK.sql and stubs/masters.sql if missing.
set -euo pipefail
cd "$(dirname "$0")"
PGDATA=${H7630DK_PGDATA:-/tmp/h7630dk-pg}
if ! pg_isready -q -h 127.0.0.1 -p 5432; then
  if [ ! -s "$PGDATA/PG_VERSION" ]; then
    mkdir -p "$PGDATA" && chown postgres: "$PGDATA"
    su postgres -c "initdb -D '$PGDATA' -A trust -U postgres -E UTF8 --locale=C.UTF-8" >/dev/null
  fi
  su postgres -c "pg_ctl -D '$PGDATA' -l '$PGDATA/log' -w -o \"-h 127.0.0.1 -p 5432 -k /tmp\" start" >/dev/null
fi
PSQL="psql -h 127.0.0.1 -p 5432 -U postgres -v ON_ERROR_STOP=1 -q"
if [ -z "$($PSQL -d postgres -tAc "SELECT 1 FROM pg_roles WHERE rolname = 'h7630dk'")" ]; then
  $PSQL -d postgres -c "CREATE ROLE h7630dk LOGIN CREATEDB PASSWORD 'h7630dk'"
fi
if [ -z "$($PSQL -d postgres -tAc "SELECT 1 FROM pg_database WHERE datname = 'h7630dk'")" ]; then
  $PSQL -d postgres -c "CREATE DATABASE h7630dk OWNER h7630dk"
  cat src/H7630DK.sql stubs/masters.sql | $PSQL -U h7630dk -d h7630dk
fi
