#!/bin/bash
# Starts the desktop program's database: Debian's PostgreSQL 15 on 127.0.0.1:55432
# (database, user and password clinic), data under /tmp/clinic-pg.
# Usage: start-db.sh [--reset]   (--reset stops this script's server and recreates the data)
set -e
HERE="$(cd "$(dirname "$0")" && pwd)"
P=/tmp/clinic-pg
PORT=55432
BIN=/usr/lib/postgresql/15/bin

if [ ! -x "$BIN/initdb" ]; then
  export DEBIAN_FRONTEND=noninteractive
  apt-get update -qq || true
  apt-get install -y -qq postgresql-15 >/dev/null
fi
id postgres >/dev/null 2>&1 || useradd -r -m postgres

run_pg() { su postgres -s /bin/bash -c "$1"; }

if [ "$1" = "--reset" ]; then
  if [ -f "$P/data/postmaster.pid" ]; then
    run_pg "$BIN/pg_ctl -D $P/data -m immediate stop" >/dev/null 2>&1 || true
  fi
  # A server of this script's that lost its pid file (or is still going down) frees the port too.
  pkill -9 -f "postgres -D $P/data" || true
  while pgrep -f "postgres -D $P/data" >/dev/null; do sleep 0.2; done
  rm -rf "$P"
fi

if [ ! -f "$P/data/PG_VERSION" ]; then
  rm -rf "$P"; mkdir -p "$P"; chown postgres "$P"
  run_pg "$BIN/initdb -D $P/data -U postgres --auth=trust -E UTF8 --locale=C.UTF-8" >/dev/null
  FRESH=1
fi

if ! run_pg "$BIN/pg_ctl -D $P/data status" >/dev/null 2>&1; then
  run_pg "$BIN/pg_ctl -D $P/data -w -o '-p $PORT -k $P -c listen_addresses=127.0.0.1' -l $P/log start" >/dev/null
fi

PSQL="env PGOPTIONS=-cclient_min_messages=warning psql -h $P -p $PORT -U postgres -v ON_ERROR_STOP=1 -q"
if [ -n "$FRESH" ] || [ -z "$($PSQL -tAc "SELECT 1 FROM pg_database WHERE datname='clinic'")" ]; then
  $PSQL -c "DROP DATABASE IF EXISTS clinic" -c "DROP ROLE IF EXISTS clinic" \
        -c "CREATE ROLE clinic LOGIN PASSWORD 'clinic'" -c "CREATE DATABASE clinic OWNER clinic" \
        -c "ALTER DATABASE clinic SET search_path = dbo, public"
  for f in "$HERE/../../stubs/ERP/Data/TSql_Compat.sql" "$HERE/schema.sql" "$HERE/seed.sql"; do
    PGPASSWORD=clinic psql -h 127.0.0.1 -p $PORT -U clinic -d clinic -v ON_ERROR_STOP=1 -q -f "$f" >/dev/null
  done
fi
echo "PostgreSQL clinic database on 127.0.0.1:$PORT"
