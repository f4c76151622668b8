#!/usr/bin/env bash
# Starts the program: the database (db/start.sh, loaded once and kept), the stand-in servers, then
# WeldeNex.exe under Mono, inside Xvfb when there is no display. Where no xdg-open is installed, the opener
# stand-in (stubs/pdfviewer) takes its place.
set -euo pipefail
cd "$(dirname "$0")"
export DB_PORT=3307 DB_KEEP=1 MONO_IOMAP=all
db/start.sh
command -v xdg-open >/dev/null || export PATH="$PWD/stubs/pdfviewer:$PATH"
if [ -x stubs/servers/start.sh ]; then stubs/servers/start.sh; fi
dotnet build 002_WeldeNex/src/WeldeNex.vbproj -nologo -v q
cd 002_WeldeNex/src/bin/Debug/net48
if [ -n "${DISPLAY:-}" ]; then exec mono WeldeNex.exe; else exec xvfb-run -a -s "-screen 0 1280x800x24" mono WeldeNex.exe; fi
