#!/bin/sh
# Builds Print Sudoku and starts it as a user runs it, with the stand-ins of stubs/
# (registry, web browser, PDF printer). Without a display it runs under Xvfb.
set -e
cd "$(dirname "$0")"
dotnet build src/Sudoku.vbproj -c Release -nologo -v q
. stubs/setup
cd src/bin/Release/net48
if [ -n "$DISPLAY" ]; then exec mono Sudoku.exe; else exec xvfb-run -a mono Sudoku.exe; fi
