#!/usr/bin/env bash
# Starts the vet screens' MariaDB on 127.0.0.1:33307 (data under /tmp/vet-mariadb) and loads
# schema.sql on its first start; user clinic, password clinic, database clinic.
# Run again: nothing happens while it runs. --reset stops this server and recreates its data.
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
D=/tmp/vet-mariadb
PORT=33307
SOCK=$D/mysqld.sock
if ! command -v mariadbd >/dev/null; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mariadb-server >/dev/null
fi
running() { [ -f $D/pid ] && kill -0 "$(cat $D/pid)" 2>/dev/null; }
if [ "${1:-}" = --reset ]; then
  if running; then
    pid=$(cat $D/pid)
    kill "$pid"
    while kill -0 "$pid" 2>/dev/null; do sleep 0.2; done
  fi
  # A server of this script's that lost its pid file (or is still going down) frees the port too.
  pkill -9 -f "mariadbd.*--port=$PORT" || true
  while pgrep -f "mariadbd.*--port=$PORT" >/dev/null; do sleep 0.2; done
  rm -rf $D
fi
running && exit 0
mkdir -p $D
[ -d $D/data/mysql ] || mariadb-install-db --user=root --datadir=$D/data --auth-root-authentication-method=normal >$D/install.log 2>&1
setsid mariadbd --no-defaults --user=root --datadir=$D/data --socket=$SOCK --port=$PORT \
  --bind-address=127.0.0.1 --skip-name-resolve --pid-file=$D/pid --log-error=$D/error.log </dev/null >/dev/null 2>&1 &
for _ in $(seq 120); do
  mariadb-admin --socket=$SOCK -uroot ping >/dev/null 2>&1 && break
  sleep 0.25
done
if [ ! -f $D/schema-loaded ]; then
  mariadb --socket=$SOCK -uroot --default-character-set=utf8mb4 <"$here/schema.sql"
  mariadb --socket=$SOCK -uroot -e "CREATE USER 'clinic'@'127.0.0.1' IDENTIFIED BY 'clinic'; GRANT ALL ON clinic.* TO 'clinic'@'127.0.0.1';"
  touch $D/schema-loaded
fi
echo "vet MariaDB on 127.0.0.1:$PORT"
