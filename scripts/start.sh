#!/usr/bin/env bash
# Builds the program and starts it under Mono on the display in DISPLAY, with a Data folder beside
# the exe for MainForm_Load to take as FilterPath when none is set.
set -e
cd "$(dirname "$0")/.."
source scripts/setup.sh
dotnet build 002_BravilixMatrixerApp/src/BravilixMatrixerApp.vbproj -nologo -v q
out=002_BravilixMatrixerApp/src/bin/Debug/net48
mkdir -p "$out/Data"
exec mono "$out/BravilixMatrixerApp.exe"
