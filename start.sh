#!/usr/bin/env bash
# Starts one program under mono: bash start.sh TaskMonitor|XSLT|Fendavik0
# It builds the program, then runs it from its own working folder run/<name>/,
# inside Xvfb when no display is set.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
name=${1:?usage: start.sh TaskMonitor|XSLT|Fendavik0}
case "$name" in
  TaskMonitor) src=001_TaskMonitor/src ;;
  XSLT) src=002_XSLT/src ;;
  Fendavik0) src=003_Fendavik0/src ;;
  *) echo "unknown program $name" >&2; exit 2 ;;
esac
dotnet build "$root/$src/$name.vbproj" -c Release -nologo -v q
exe="$root/$src/bin/Release/net48/$name.exe"
work="$root/run/$name"
mkdir -p "$work"
cd "$work"
case "$name" in
  TaskMonitor)
    # Under Mono the code's c:\LSTemp\... names are relative names ("\" is no separator). A folder
    # literally named c:\LSTemp makes DirectoryExists("c:\LSTemp") true (Pause, Stop); the files are
    # then literal names in the working folder, e.g. run/TaskMonitor/c:\LSTemp\LS_taskmonitor.txt.
    mkdir -p 'c:\LSTemp'
    ;;
  XSLT)
    # No MONO_IOMAP (with it FileStream maps backslashes but File.Exists does not), so
    # c:\LSTemp\... and c:\Program Files (x86)\... are plain file names here, and C:/LSTemp/ a folder.
    mkdir -p C:/LSTemp bin
    # The transform opens "C:/LSTemp/TempCSVFile.csv" as the file named C:\LSTemp\TempCSVFile.csv.
    ln -sfn C:/LSTemp/TempCSVFile.csv 'C:\LSTemp\TempCSVFile.csv'
    # Import templates where the code looks first: c:\Program Files (x86)\Logix9.0\Data\Upload\<name>.
    for f in "$root/$src/bin/Release/net48/Upload/"*.xslt; do
      ln -sfn "$f" "c:\\Program Files (x86)\\Logix9.0\\Data\\Upload\\${f##*/}"
    done
    # "View" starts "Notepad.exe " (trailing blank included); dates are typed dd/mm/yyyy.
    ln -sfn "$root/stubs/Notepad/Notepad.exe" "bin/Notepad.exe "
    export PATH="$work/bin:$PATH" LANG=en_GB.UTF-8
    ;;
  Fendavik0)
    # No MONO_IOMAP (as for XSLT): c:\... names are literal file names here, c:/... folders.
    # c:/LSTemp/ is the work folder the code writes to; C: is the same drive as c:.
    mkdir -p c:/LSTemp; [ -e C: ] || ln -s c: C:
    # Pictures loaded with Image.FromFile from <install root>9.0/Data\ and Data\Markers\: one blank PNG
    # linked under every name the code uses (Data/Images/names.txt), where each code path looks:
    # frmMainForm/SiteList "C:\Logix" (and the Program Files roots, linked to it), WhatifAnalysis
    # "c:/Program Files (x86)/Logix9.0/Data\Markers\".
    img="$root/$src/Data/Images"; lit='C:\Logix9.0'; wif='c:/Program Files (x86)/Logix9.0'
    mkdir -p "$lit/Data/Markers" "$wif"
    ln -sfn "$lit" 'C:\Program Files\Logix9.0'; ln -sfn "$lit" 'C:\Program Files (x86)\Logix9.0'
    while IFS= read -r n; do
      for f in "$lit/Data\\$n" "$lit/Data\\Markers\\$n" "$lit/Data/Markers/$n" "$wif/Data\\Markers\\$n"; do
        [ -e "$f" ] || ln -s "$img/blank.png" "$f"
      done
    done < "$img/names.txt"
    # Data files (ZipLoc5/ZipLoc3 and the regional geocode files, top-60 facility lists, Sample Data lists, demo
    # projects .per with their users .pou). With no login the install
    # folder is "Install Folder": the code tests "Install FolderData\<file>" and reads
    # "Install FolderData/<file>"; other paths read the bare name in the working folder.
    mkdir -p "Install FolderData"
    for f in "$root/$src/Data/"*.xml "$root/$src/Data/"*.per "$root/$src/Data/"*.pou; do
      n=${f##*/}
      for t in "$n" "Install FolderData/$n" "Install FolderData\\$n"; do ln -sfn "$f" "$t"; done
    done
    # Task Monitor (001): Task_Monitor_Click finds "C:\Program Files\Logix9.0/Task Monitor.exe";
    # Process.Start wants that name executable and "C:/Program Files/Logix9.0/Task Monitor.exe" present,
    # then mono runs the first, beside the Charting stand-in it loads. The monitor runs in this folder,
    # where the folder c:\LSTemp lets Pause and Stop write their signal files.
    dotnet build "$root/001_TaskMonitor/src/TaskMonitor.vbproj" -c Release -nologo -v q
    tm="$root/001_TaskMonitor/src/bin/Release/net48"; mkdir -p 'c:\LSTemp' 'c:/Program Files/Logix9.0'
    for d in "$lit" 'c:/Program Files/Logix9.0'; do
      install -m 755 "$tm/TaskMonitor.exe" "$d/Task Monitor.exe"; ln -sfn "$tm/Charting.Stub.dll" "$d/Charting.Stub.dll"
    done
    # Map seeds: the install's templates of c:/LSTemp/MapFile.html and MapPoint.txt, which the map job
    # copies from "C:/Program Files (x86)/Logix9.0/Data/" before it writes them. Reports open in "Notepad.exe" (the stand-in, on PATH).
    mkdir -p "$wif/Data" bin; for n in MapFile.html MapPoint.txt; do ln -sfn "$root/$src/Data/$n" "$wif/Data/$n"; done
    # The What-if map clicks test "<x86 root>/Data\<file>" for ZipLoc5.xml (US) and EUROPE_Geocodes.xml;
    # ReadXml then opens that name with "\" for "/", a literal file name in this folder.
    for n in ZipLoc5.xml EUROPE_Geocodes.xml; do
      for t in "$wif/Data\\$n" "c:\\Program Files (x86)\\Logix9.0\\Data\\$n"; do ln -sfn "$root/$src/Data/$n" "$t"; done
    done
    ln -sfn "$root/stubs/Notepad/Notepad.exe" bin/Notepad.exe; export PATH="$work/bin:$PATH"
    ;;
esac
if [ -n "${DISPLAY:-}" ]; then exec mono "$exe"; else exec xvfb-run -a mono "$exe"; fi
