#!/usr/bin/env bash
# Builds TalsaTor, its PocketPCLibrary stand-in and the tests, then runs the tests under Mono.
# The tests open windows: run it where there is a display (xvfb-run ./test.sh on a machine without one).
set -eo pipefail
cd "$(dirname "$0")"
dotnet build TalsaTor.sln -nologo -v q -clp:ErrorsOnly
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
export MONO_IOMAP=all
timeout 900 mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/TalsaTor.Tests/bin/Debug/net48/TalsaTor.Tests.dll -parallel none -noappdomain | tee /tmp/talsator-tests.log
# The plain closing line: N passed, N failed.
awk '/Total: /{gsub(",",""); for(i=1;i<=NF;i++){if($i=="Total:")t=$(i+1); if($i=="Failed:")f=$(i+1); if($i=="Errors:")e=$(i+1)}} END{print t-f-e " passed, " f+e " failed"}' /tmp/talsator-tests.log
