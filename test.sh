#!/bin/bash
# Builds the program and its tests, and runs every test under Mono on a virtual display.
set -o pipefail
cd "$(dirname "$0")"
dotnet build tests/PARBuddy.Tests -nologo -v q || exit 1
# The tests get a HOME of their own, so they neither read nor write the user's Mono registry and
# settings; NuGet's package folder (the runner's too) is named before HOME changes.
export NUGET_PACKAGES="${NUGET_PACKAGES:-$HOME/.nuget/packages}"
TESTHOME=$(mktemp -d)
xvfb-run -a -s "-screen 0 1280x1024x24" env HOME="$TESTHOME" MONO_IOMAP=all TEMP="${TEMP:-/tmp}" \
    mono "$NUGET_PACKAGES/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
    tests/PARBuddy.Tests/bin/Debug/net48/PARBuddy.Tests.dll -noshadow -parallel none | tee /tmp/pbtests.log
rc=$?
rm -rf "$TESTHOME"
# The plain closing line: N passed, N failed.
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' /tmp/pbtests.log |
    awk '{ print ($1 - $2 - $3 - $4) " passed, " ($2 + $3) " failed, " $4 " skipped" }'
exit $rc
