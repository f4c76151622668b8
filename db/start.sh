#!/usr/bin/env bash
# Starts the local MariaDB server that runs and tests use (if it is not up yet) and loads the schema.
# DB_PORT (3307) and DB_DIR (/tmp/weldenex-db) choose the instance; DB_KEEP=1 keeps the data already loaded.
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
port="${DB_PORT:-3307}"; dir="${DB_DIR:-/tmp/weldenex-db-$port}"
sock="$dir/mysqld.sock"
if ! mariadb-admin --socket="$sock" -uroot ping >/dev/null 2>&1; then
  if [ ! -d "$dir/data/mysql" ]; then
    mkdir -p "$dir/data"
    mariadb-install-db --user=root --datadir="$dir/data" --auth-root-authentication-method=normal >"$dir/install.log" 2>&1
  fi
  mariadbd --user=root --datadir="$dir/data" --port="$port" --bind-address=127.0.0.1 --socket="$sock" \
    --pid-file="$dir/mysqld.pid" --sql-mode="" --local-infile=1 --lower-case-table-names=0 \
    --character-set-server=utf8mb4 --log-error="$dir/error.log" >/dev/null 2>&1 &
  for i in $(seq 1 60); do mariadb-admin --socket="$sock" -uroot ping >/dev/null 2>&1 && break; sleep 0.5; done
fi
if [ "${DB_KEEP:-0}" != "1" ] || ! mariadb --socket="$sock" -uroot -e "USE merchantdao" 2>/dev/null; then
  "$here/load.sh"
fi
