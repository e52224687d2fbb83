#!/usr/bin/env bash
# Builds the program and its tests, runs the tests with the xunit console runner under Mono
# (a display must be set in DISPLAY), prints "N passed, N failed" and fails on any failure.
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build tests -nologo -v quiet || exit 1
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
log=$(mktemp)
MONO_IOMAP=all mono "$runner" tests/bin/Debug/net48/WSpriteWorkshop.Tests.dll -parallel none 2>&1 | tee "$log"
status=${PIPESTATUS[0]}
summary=$(grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' "$log" | tail -n 1)
rm -f "$log"
[ -n "$summary" ] || { echo "0 passed, 1 failed"; exit 1; }
read -r total errors failed skipped <<< "$(echo "$summary" | grep -oE '[0-9]+' | tr '\n' ' ')"
echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed, $skipped skipped"
[ "$status" -eq 0 ] && [ $((errors + failed)) -eq 0 ]
