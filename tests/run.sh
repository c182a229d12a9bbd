#!/usr/bin/env bash
# Builds TestPort and its tests and runs them under Mono with the stand-ins of stubs/start.sh
# (port pair, modem-line shim, Access ODBC stand-in, Xvfb); ends with "N passed, N failed".
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
out="$root/tests/bin/Debug"
log=$(dotnet build -nologo "$root/tests/TestPort.Tests.vbproj") || { echo "$log"; exit 1; }
rm -f "$out/PortBytes.accdb"
sqlite3 "$out/PortBytes.accdb" < "$root/src/PortBytes.sql"
# The runner runs from beside the tests, in their AppDomain: Mono 6.8 can hang unloading a test
# AppDomain when it aborts its timer thread in mid-sort (the ODBC pool's timer and xunit's).
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48"
cp "$runner"/xunit.console.exe "$runner"/xunit.runner.*.dll "$out/"

set +e
bash "$root/stubs/start.sh" mono "$out/xunit.console.exe" "$out/TestPort.Tests.dll" -parallel none -noshadow \
    -appdomains denied "$@" 2>&1 | tee "$out/tests.log"
status=${PIPESTATUS[0]}
summary=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' "$out/tests.log" | tail -1)
read -r total errors failed skipped <<<"$(echo "$summary" | tr -dc '0-9 ' | tr -s ' ')"
echo "$((total - failed - skipped)) passed, $((failed + errors)) failed"
exit "$status"
