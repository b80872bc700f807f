#!/bin/bash
# Builds the program and its tests and runs the tests under Mono on the current DISPLAY.
set -e
cd "$(dirname "$0")"
dotnet build -v q -nologo tests/IPAddressFetcher.Tests.vbproj
. ./env.sh
mono "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Debug/net48/IPAddressFetcher.Tests.dll -parallel none
