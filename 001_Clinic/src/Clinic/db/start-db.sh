#!/bin/bash
# Starts the web site's database: Debian's MariaDB 10.11 on 127.0.0.1:33306
# (database clinic, user clinic, password clinic), data under /tmp/clinic-web.
# Usage: start-db.sh [--reset]   (--reset stops this script's server and recreates the data)
set -e
HERE="$(cd "$(dirname "$0")" && pwd)"
D=/tmp/clinic-web
PORT=33306
SOCK=$D/mysqld.sock

if ! command -v mariadbd >/dev/null; then
  export DEBIAN_FRONTEND=noninteractive
  apt-get update -qq || true
  apt-get install -y -qq mariadb-server >/dev/null
fi

running() { [ -f "$D/pid" ] && kill -0 "$(cat "$D/pid")" 2>/dev/null; }

if [ "$1" = "--reset" ]; then
  if running; then
    kill "$(cat "$D/pid")"
    for i in $(seq 50); do running || break; sleep 0.2; done
  fi
  # A server of this script's that lost its pid file (or is still going down) frees the port too.
  pkill -9 -f "mariadbd.*--port=$PORT" || true
  while pgrep -f "mariadbd.*--port=$PORT" >/dev/null; do sleep 0.2; done
  rm -rf "$D"
fi

if [ ! -d "$D/data/mysql" ]; then
  rm -rf "$D"; mkdir -p "$D"
  mariadb-install-db --no-defaults --user=root --datadir="$D/data" --auth-root-authentication-method=normal >/dev/null
fi

if ! running; then
  mariadbd --no-defaults --user=root --datadir="$D/data" --socket="$SOCK" --port=$PORT --bind-address=127.0.0.1 \
    --pid-file="$D/pid" --log-error="$D/error.log" --character-set-server=utf8mb4 >/dev/null 2>&1 &
  for i in $(seq 100); do mariadb -uroot --socket="$SOCK" -e "SELECT 1" >/dev/null 2>&1 && break; sleep 0.2; done
fi

SQL="mariadb -uroot --socket=$SOCK"
if [ -z "$($SQL -N -e "SHOW DATABASES LIKE 'clinic'")" ]; then
  $SQL -e "CREATE DATABASE clinic; CREATE USER IF NOT EXISTS 'clinic'@'127.0.0.1' IDENTIFIED BY 'clinic';
           GRANT ALL ON clinic.* TO 'clinic'@'127.0.0.1';"
  $SQL clinic < "$HERE/schema.sql"
fi
echo "MariaDB clinic database on 127.0.0.1:$PORT"
