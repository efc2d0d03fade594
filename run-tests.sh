#!/usr/bin/env bash
# Builds Snap and its tests, starts the stand-ins of stubs/ and runs the tests under Mono.
set -e
here=$(cd "$(dirname "$0")" && pwd)
dotnet build "$here/tests/Snap.Tests.vbproj" -nologo -v q
bash "$here/stubs/start-all.sh"
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
export MONO_IOMAP=all LANG=en_US.UTF-8 PATH="$here/stubs/ftp/bin:$PATH"
# The tests get a home of their own (~/SNAP, scheduled tasks); they find the stand-ins' files here.
export SNAP_STUBS="$HOME/.snap-stubs" HOME=$(mktemp -d)
set +e
xvfb-run -a mono "$runner" "$here/tests/bin/Debug/net48/Snap.Tests.dll" -parallel none | tee /tmp/snap-tests.log
rc=${PIPESTATUS[0]}
set -e
# The runner's summary, as one plain line: "N passed, N failed".
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' /tmp/snap-tests.log | tail -1 |
  while read -r total errors failed skipped; do echo "$((total - failed - skipped)) passed, $((failed + errors)) failed, $skipped skipped"; done
exit $rc
