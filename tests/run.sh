#!/usr/bin/env bash
# Builds BelvaNex and its tests, starts the database and runs every test under Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
bash stubs/db.sh
dotnet build tests/BelvaNex.Tests.vbproj -nologo -v q
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
status=0
MONO_IOMAP=all xvfb-run -a mono "$runner" tests/bin/Debug/net48/BelvaNex.Tests.dll -noappdomain | tee /tmp/belvanex-tests.log || status=$?
grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*' /tmp/belvanex-tests.log | awk -F'[:,] *' '{print $2 - $4 - $6 " passed, " $4 + $6 " failed"}'
exit $status
