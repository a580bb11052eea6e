#!/usr/bin/env bash
# Builds everything and runs all tests under Mono; the last line is "N passed, N failed".
cd "$(dirname "$0")/.." || exit 1
. stubs/setup.sh
dotnet build All.slnx -nologo || exit 1
log=$(mktemp)
timeout 1800 dotnet test tests/Tests.vbproj --no-build 2>&1 | tee "$log"
status=${PIPESTATUS[0]}
bash stubs/server.sh stop
sed -n 's/.*Failed: *\([0-9]*\), Passed: *\([0-9]*\),.*/\2 passed, \1 failed/p' "$log" | tail -n 1
rm -f "$log"
exit "$status"
