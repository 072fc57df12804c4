#!/usr/bin/env bash
# Builds both parts, the stand-ins and the tests, then runs the tests under Mono and a virtual X
# display.
set -euo pipefail
cd "$(dirname "$0")"
bash stubs/mscoree/build.sh
bash stubs/build-shim.sh
export LD_LIBRARY_PATH="$PWD/stubs/bin${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
dotnet build RMX.slnx -nologo -v q
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
export MONO_IOMAP=all
set +e
LD_PRELOAD="$PWD/stubs/modemshim/modemshim.so" xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Debug/Tests.dll -parallel none | tee /tmp/rmx-tests.$$.log
status=${PIPESTATUS[0]}
set -e
# The runner's summary as a plain closing line.
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' /tmp/rmx-tests.$$.log |
  awk '{ print "tests: " $1 - $2 - $3 - $4 " passed, " $2 + $3 " failed, " $4 " skipped" }'
rm -f /tmp/rmx-tests.$$.log
exit "$status"
