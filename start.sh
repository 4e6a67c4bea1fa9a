#!/usr/bin/env bash
# Builds WorkingTime with the stand-ins of stubs/ and starts it on the user's display.
cd "$(dirname "$0")" || exit 1
. scripts/prepare.sh
dotnet build src/WorkingTime.vbproj -v q -nologo || exit 1
exec mono src/bin/Debug/net48/WorkingTime.exe "$@"
