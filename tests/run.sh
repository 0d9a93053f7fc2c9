#!/usr/bin/env bash
# Builds every project and runs every test under Mono, in a virtual X display.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build Security.sln
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
set +e
xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Debug/net48/Tests.dll -noshadow | tee /tmp/xunit-summary.txt
status=${PIPESTATUS[0]}
set -e
# The plain closing line: "N passed, N failed".
grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*' /tmp/xunit-summary.txt | tail -1 | awk -F'[:,] *' '{print "tests: " $2-$4-$6 " passed, " $4+$6 " failed"}'
exit $status
