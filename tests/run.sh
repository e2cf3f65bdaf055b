#!/bin/bash
# Builds every part with the tests, then runs the tests under Mono on a virtual display.
set -e
cd "$(dirname "$0")"
dotnet build Tests.vbproj -nologo -v q
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
set +e
MONO_IOMAP=all xvfb-run -a mono "$runner" bin/Debug/Tests.dll -parallel none -noshadow "$@" | tee /tmp/tests-out.txt
rc=${PIPESTATUS[0]}
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' /tmp/tests-out.txt | tail -1 |
  while read t e f; do echo "$((t - f - e)) passed, $((f + e)) failed"; done
exit $rc
