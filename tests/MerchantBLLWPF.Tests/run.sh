#!/usr/bin/env bash
# Builds and runs the library's tests (C#, xunit) under Mono. The caller has started the database (db/start.sh) on
# DB_PORT (3307 by default). The stand-in servers of stubs/servers are started here (HTTP on
# 127.0.0.1:$STUB_PORT, 8099; SMTP on $STUB_SMTP_PORT, 8025) unless they answer.
set -eu -o pipefail
here="$(cd "$(dirname "$0")" && pwd)"; root="$(cd "$here/../.." && pwd)"
port="${DB_PORT:-3307}"; stub="${STUB_PORT:-8099}"
dotnet build "$here/MerchantBLLWPF.Tests.csproj" -c Debug -nologo -v q -clp:ErrorsOnly
out="$here/bin/Debug/net48"
sed -i "s/Port=[0-9]*;/Port=$port;/; s/127\.0\.0\.1:[0-9]*\//127.0.0.1:$stub\//g" "$out/MerchantBLLWPF.Tests.dll.config"
STUB_PORT="$stub" "$root/stubs/servers/start.sh"
# The runner sits beside the tests and reads their config as its own (-noappdomain): Mono's SOAP client reloads the
# process configuration, so the settings must be there.
tools="$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472)"
cp "$tools"/xunit.console.exe "$tools"/xunit.runner.*.dll "$out/"
cp "$out/MerchantBLLWPF.Tests.dll.config" "$out/xunit.console.exe.config"
runner="$out/xunit.console.exe"
rm -rf /tmp/merchantbllwpf-tests && mkdir -p /tmp/merchantbllwpf-tests/guias
cd "$out"
log="${TMPDIR:-/tmp}/merchantbllwpf-tests.log"
rc=0
# Magick's native library carries its own GLib: under Mono it must be loaded before libgdiplus brings the system's.
LD_PRELOAD="$out/libMagick.Native-Q8-x64.dll.so" MONO_IOMAP=all mono "$runner" "$out/MerchantBLLWPF.Tests.dll" -noshadow -noappdomain -parallel none "$@" 2>&1 | tee "$log" || rc=$?
# The plain closing line: N passed, N failed.
summary="$(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$log" | tail -1)"
if [ -z "$summary" ]; then echo "0 passed, 1 failed"; exit 1; fi
read -r t e f s <<<"$summary"
echo "MerchantBLLWPF.Tests: $((t - e - f - s)) passed, $((e + f)) failed, $s skipped"
exit $rc
