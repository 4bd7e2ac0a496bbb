#!/usr/bin/env bash
# Starts one program under mono: bash start.sh TaskMonitor|XSLT|Fendavik0
# It builds the program, then runs it from its own working folder run/<name>/,
# inside Xvfb when no display is set.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
name=${1:?usage: start.sh TaskMonitor|XSLT|Fendavik0}
case "$name" in
  TaskMonitor) src=001_TaskMonitor/src
    # Under Mono the code's c:\LSTemp\... names are relative names ("\" is no separator). A folder
    # literally named c:\LSTemp makes DirectoryExists("c:\LSTemp") true (Pause, Stop); the files are
    # then literal names in the working folder, e.g. run/TaskMonitor/c:\LSTemp\LS_taskmonitor.txt.
    mkdir -p "$root/run/TaskMonitor/c:\\LSTemp" ;;
  XSLT) src=002_XSLT/src ;;
  Fendavik0) src=003_Fendavik0/src ;;
  *) echo "unknown program $name" >&2; exit 2 ;;
esac
dotnet build "$root/$src/$name.vbproj" -c Release -nologo -v q
exe="$root/$src/bin/Release/net48/$name.exe"
work="$root/run/$name"
mkdir -p "$work"
cd "$work"
if [ -n "${DISPLAY:-}" ]; then exec mono "$exe"; else exec xvfb-run -a mono "$exe"; fi
