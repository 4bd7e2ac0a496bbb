#!/usr/bin/env bash
# Builds the three programs and their test projects, then runs every test assembly
# under mono with the NUnit console runner, inside Xvfb (the forms need a display).
set -euo pipefail
cd "$(dirname "$0")"
projects="tests/TaskMonitor.Tests tests/XSLT.Tests tests/Fendavik0.Tests"
for p in $projects; do
  dotnet build "$p" -c Release -nologo -v q
done
runner=$(ls ~/.nuget/packages/nunit.consolerunner/*/tools/nunit3-console.exe | tail -n 1)
status=0
# Mono's file dialog falls back to the Desktop folder when its last folder (a removed test folder) is gone,
# and stops on a message box when that folder is missing too.
mkdir -p "$HOME/Desktop"
for p in $projects; do
  n=$(basename "$p")
  xvfb-run -a mono "$runner" "$p/bin/Release/net48/$n.dll" --noresult --noheader || status=1
done
exit $status
