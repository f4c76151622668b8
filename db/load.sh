#!/usr/bin/env bash
# (Re)creates the databases from the db/*.sql files, in name order, and the user the program connects with.
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
port="${DB_PORT:-3307}"; dir="${DB_DIR:-/tmp/weldenex-db-$port}"
sql() { mariadb --socket="$dir/mysqld.sock" -uroot "$@"; }
sql -e "DROP DATABASE IF EXISTS merchantdao; CREATE DATABASE merchantdao;
        CREATE USER IF NOT EXISTS 'weldenex'@'%' IDENTIFIED BY 'weldenex';
        CREATE USER IF NOT EXISTS 'weldenex'@'localhost' IDENTIFIED BY 'weldenex';
        GRANT ALL PRIVILEGES ON *.* TO 'weldenex'@'%'; GRANT ALL PRIVILEGES ON *.* TO 'weldenex'@'localhost';"
for f in "$here"/*.sql; do sql merchantdao < "$f"; done
