#!/usr/bin/env bash
# Starts the program on the display that DISPLAY names, against the catalog stand-in, and stops
# the catalog server when the program closes.
cd "$(dirname "$0")" || exit 2
source stubs/setup.sh
dotnet build -nologo -v q -clp:"ErrorsOnly;NoSummary" src || exit 1
start_server
trap stop_server EXIT
mono src/bin/Debug/net48/WindowsApplication1.exe
