#!/bin/bash
# Builds and starts the program on the current DISPLAY.
set -e
. "$(dirname "$0")/env.sh"
dotnet build -v q -nologo src/IPAddressFetcher.vbproj
mono src/bin/Debug/net48/IPAddressFetcher.exe
