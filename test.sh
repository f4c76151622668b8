#!/usr/bin/env bash
# Builds everything and runs every test: starts the test database (db/start.sh, port DB_PORT, 3308 by
# default so the program's own data on 3307 stays) and the stand-in servers, then runs the Visual Basic
# tests under Mono (inside Xvfb when there is no display) and the library's tests.
set -euo pipefail
cd "$(dirname "$0")"
export DB_PORT="${DB_PORT:-3308}" MONO_IOMAP=all
db/start.sh
if [ -x stubs/servers/start.sh ]; then stubs/servers/start.sh; fi
dotnet build Enterprise.slnx -nologo -v q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
x() { if [ -n "${DISPLAY:-}" ]; then "$@"; else xvfb-run -a -s "-screen 0 1280x800x24" "$@"; fi; }
status=0
x mono "$runner" tests/WeldeNex.Tests/bin/Debug/net48/WeldeNex.Tests.dll -parallel none | tee /tmp/weldenex-tests.log || status=1
if [ -x tests/MerchantBLLWPF.Tests/run.sh ]; then tests/MerchantBLLWPF.Tests/run.sh | tee -a /tmp/weldenex-tests.log || status=1; fi
# One closing line for all runs: "N passed, N failed".
grep -oE "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+" /tmp/weldenex-tests.log | awk -F'[:,] *' \
  '{t+=$2; e+=$4; f+=$6} END {printf "%d passed, %d failed\n", t-e-f, e+f; exit (t==0 || e+f>0)}' || status=1
exit $status
