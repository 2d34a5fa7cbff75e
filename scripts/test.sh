#!/usr/bin/env bash
# Builds everything and runs the tests under Mono, on the display in DISPLAY or on a new Xvfb.
# Exits non-zero when a build step or a test fails, or when the tests hang for half an hour.
set -e
cd "$(dirname "$0")/.."
source scripts/setup.sh
if [ -z "$DISPLAY" ]; then
    export DISPLAY=:99
    [ -e /tmp/.X11-unix/X99 ] || { Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & sleep 2; }
fi
dotnet build tests/BravilixMatrixer.Tests.vbproj -nologo -v q
dotnet build examples/Wheel/Wheel.vbproj -nologo -v q
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
timeout 1800 mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Debug/net48/BravilixMatrixer.Tests.dll
