#!/usr/bin/env bash
# Sets up (scripts/setup.sh), builds and starts the site (scripts/start.sh), runs the xunit tests
# under Mono against it, and stops the site again.
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/setup.sh
bash scripts/start.sh
trap 'bash scripts/stop.sh' EXIT

dotnet build tests/App.Tests/App.Tests.vbproj -nologo -v q
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
set +e
mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" tests/App.Tests/bin/App.Tests.dll | tee /tmp/procedure-refund-tests.log
status=${PIPESTATUS[0]}
set -e
grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' /tmp/procedure-refund-tests.log |
    awk -F'[:,] *' '{ print $2 - $4 - $6 - $8 " passed, " $4 + $6 " failed, " $8 " skipped" }'
exit $status
