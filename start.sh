#!/usr/bin/env bash
# Builds one of the two programs if needed and opens its window under Mono (on a virtual display
# when none is set).   bash start.sh 001   or   bash start.sh 002
set -e
root=$(cd "$(dirname "$0")" && pwd)
case "${1:-}" in
  001) project=$root/001_XMMProblemSolver/src/XMMProblemSolver.vbproj; work=$root ;;
  002) project=$root/002_FTPManager/src/FTPManager.vbproj; work=$root/002_FTPManager/run
       # The FTP Manager lists drive C: when it loads; its stand-in is a folder literally named c:\
       # in the folder the program starts from. The link c: lets the paths that MONO_IOMAP maps,
       # such as c:\\file.txt, reach the same folder.
       mkdir -p "$work/c:\\" && ln -sfn 'c:\' "$work/c:" ;;
  *) echo "usage: bash start.sh 001|002" >&2; exit 2 ;;
esac
dotnet build "$project" -nologo -v q >/dev/null
exe=$(dirname "$project")/bin/Debug/net48/$(basename "$project" .vbproj).exe
display=()
[ -n "${DISPLAY:-}" ] || display=(xvfb-run -a -s "-screen 0 1024x768x24")
cd "$work"
MONO_IOMAP=all exec "${display[@]}" mono "$exe"
