#!/usr/bin/env bash
# Installs what is missing, builds the program and its tests, and runs the tests under Xvfb with a
# home folder and a Mono registry of their own. The last line is "N passed, M failed".
cd "$(dirname "$0")" || exit 1
XVFB=1 . scripts/prepare.sh
dotnet build tests/WorkingTime.Tests -v q -nologo || exit 1
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe) || exit 1

Xvfb :73 -screen 0 1280x800x24 -nolisten tcp >/dev/null 2>&1 &
xvfb=$!
trap 'kill $xvfb 2>/dev/null' EXIT
sleep 2
export DISPLAY=:73 HOME=$(mktemp -d)
export MONO_REGISTRY_PATH=$HOME/registry
mkdir -p "$MONO_REGISTRY_PATH/LocalMachine/software/microsoft/windows/currentversion/run"
mono "$runner" tests/WorkingTime.Tests/bin/Debug/net48/WorkingTime.Tests.dll -parallel none -noshadow 2>&1 | tee "$HOME/out.txt"

summary=$(grep -Eo 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' "$HOME/out.txt" | tail -n 1)
[ -n "$summary" ] || { echo "0 passed, 1 failed"; exit 1; }
read -r total errors failed skipped <<<"$(echo "$summary" | grep -Eo '[0-9]+' | tr '\n' ' ')"
echo "$((total - errors - failed - skipped)) passed, $((failed + errors)) failed"
[ "$errors" = 0 ] && [ "$failed" = 0 ]
