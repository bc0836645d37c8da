#!/usr/bin/env bash
# Builds the program and its tests, runs the tests under Xvfb (Mono), ends with "N passed, N failed".
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
log=$(mktemp)
dotnet build tests/Tests.vbproj -nologo -v:q || { echo "0 passed, 1 failed"; exit 1; }
xvfb-run -a -s "-screen 0 1024x768x24" dotnet test tests/Tests.vbproj --no-build -nologo 2>&1 | tee "$log"
status=${PIPESTATUS[0]}
passed=$(grep -oE 'Passed: +[0-9]+' "$log" | tail -1 | grep -oE '[0-9]+')
failed=$(grep -oE 'Failed: +[0-9]+' "$log" | tail -1 | grep -oE '[0-9]+')
rm -f "$log"
echo "${passed:-0} passed, ${failed:-0} failed"
[ "$status" -eq 0 ] && [ "${passed:-0}" -gt 0 ]
