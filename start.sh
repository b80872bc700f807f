#!/bin/bash
# Builds and starts the program on the current DISPLAY.
set -e
cd "$(dirname "$0")"
dotnet build -v q -nologo src/IPAddressFetcher.vbproj
. ./env.sh
mono src/bin/Debug/net48/IPAddressFetcher.exe
