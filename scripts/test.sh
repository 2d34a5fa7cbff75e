#!/usr/bin/env bash
# Builds everything and runs the tests under Mono, on the display in DISPLAY or on a new Xvfb.
# Exits non-zero when a build step or a test fails, or when the tests hang for half an hour.
set -e
cd "$(dirname "$0")/.."
source scripts/setup.sh
if [ -z "$DISPLAY" ]; then
    export DISPLAY=:99
    # Xvfb writes its process id into its lock file; a lock left by a stopped one is removed.
    if ! kill -0 "$(cat /tmp/.X99-lock 2>/dev/null)" 2>/dev/null; then
        rm -f /tmp/.X99-lock /tmp/.X11-unix/X99
        Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
        sleep 2
    fi
fi
dotnet build tests/BravilixMatrixer.Tests.vbproj -nologo -v q
dotnet build examples/Wheel/Wheel.vbproj -nologo -v q
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
timeout 1800 mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Debug/net48/BravilixMatrixer.Tests.dll
