#!/usr/bin/env bash
# Runs the library example against the local database (started with db/start.sh on DB_PORT, default 3307) and the
# Mercado Libre stand-in (stubs/servers, started here on STUB_PORT, default 8099, unless one answers).
# Usage: examples/LibraryExample/run.sh [order id] [sale order id]
set -eu -o pipefail
here="$(cd "$(dirname "$0")" && pwd)"; root="$(cd "$here/../.." && pwd)"
port="${DB_PORT:-3307}"; stub="${STUB_PORT:-8099}"
dotnet build "$here/LibraryExample.csproj" -nologo -v q -clp:ErrorsOnly >/dev/null
out="$here/bin/Debug/net48"
sed -i "s/Port=[0-9]*;/Port=$port;/; s/127\.0\.0\.1:[0-9]*\//127.0.0.1:$stub\//g" "$out/LibraryExample.exe.config"
up() { python3 -c "import socket; socket.create_connection(('127.0.0.1', $stub), 1).close()" 2>/dev/null; }
started=""
if ! up; then
  STUB_PORT="$stub" python3 "$root/stubs/servers/server.py" >/dev/null 2>&1 &
  started=$!
  for i in $(seq 1 50); do up && break; sleep 0.2; done
fi
trap '[ -n "$started" ] && kill "$started" 2>/dev/null || true' EXIT
# The token the library reads (the stand-in's, from stubs/servers/data/lib_mercadolibre.json).
mariadb -h127.0.0.1 -P"$port" -uweldenex -pweldenex merchantdao \
  -e "REPLACE INTO m_configuration (name, value, date_upd) VALUES ('MCO_ACCESS_TOKEN_COML', 'APP_USR-5555-TEST', NOW())"
mkdir -p /tmp/merchantbllwpf-example/guias
MONO_IOMAP=all mono "$out/LibraryExample.exe" "$@"
