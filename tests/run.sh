#!/bin/bash
# Builds every part with the tests, then runs the tests under Mono on a virtual display.
set -e
cd "$(dirname "$0")"
dotnet build Tests.vbproj -nologo -v q
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
out=$(mktemp)
set +e
# A WinForms thread left by a test can keep Mono from exiting after the summary: the summary decides.
MONO_IOMAP=all timeout 2400 xvfb-run -a mono "$runner" bin/Debug/Tests.dll -parallel none -noshadow "$@" | tee "$out"
summary=$(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' "$out" | tail -1)
rm -f "$out"
[ -n "$summary" ] || { echo "0 passed, 1 failed"; exit 1; }
read t e f <<< "$summary"
echo "$((t - f - e)) passed, $((f + e)) failed"
[ "$((f + e))" = 0 ] && [ "$t" -gt 0 ]
