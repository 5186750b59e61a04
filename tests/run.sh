#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under Xvfb, behind the
# Windows host stand-in, with a registry of their own (a new HOME).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/WindowHider.Tests.vbproj
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
log=$(mktemp)
status=0
HOME=$(mktemp -d) xvfb-run -a -s "-screen 0 1280x800x24" bash stubs/windows-host.sh \
  mono "$runner" tests/bin/Debug/net48/WindowHider.Tests.dll -parallel none -noshadow | tee "$log" || status=$?
pkill -f '/wh-[0-9a-f]{32}/' || true
# The summary again as a plain line.
count() { grep -o "$1: [0-9]*" "$log" | tail -1 | grep -o '[0-9]*$' || echo 0; }
echo "$(($(count Total) - $(count Failed) - $(count Errors) - $(count Skipped))) passed, $(($(count Failed) + $(count Errors))) failed"
exit $status
