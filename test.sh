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
LD_PRELOAD="$PWD/stubs/modemshim/modemshim.so" xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Debug/Tests.dll -parallel none
