#!/usr/bin/env bash
# Builds the plug-in, the stand-in host and the tests, runs the tests under Mono and Xvfb, and ends
# with the line "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")/.."
export LANG=de_DE.UTF-8 MONO_IOMAP=all
dotnet build tests/GarlaRen.Tests.vbproj -nologo -v q -clp:ErrorsOnly || { echo "0 passed, 1 failed"; exit 1; }
out=$(mktemp)
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
timeout 1500 xvfb-run -a -s "-screen 0 1600x1000x24" mono "$runner" tests/bin/Debug/net48/GarlaRen.Tests.dll -parallel none -noappdomain -noshadow | tee "$out"
status=${PIPESTATUS[0]}
line=$(grep -E 'Total: [0-9]+' "$out" | tail -1)
total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$line")
failed=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$line")
errors=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$line")
skipped=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$line")
[ -n "$line" ] || { total=0; failed=1; errors=0; skipped=0; }
failed=$((failed + errors))
echo "$((total - failed - skipped)) passed, $failed failed"
[ "$status" -eq 0 ] && [ "$failed" -eq 0 ]
