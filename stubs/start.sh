#!/usr/bin/env bash
# Builds the program and the stand-ins, makes a stand-in install of a version (default 1.30) in
# install/, copies the program into it and runs it there on the caller's display.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build src/TQPortableNET.vbproj -nologo -v q
dotnet build stubs/StandInInstall.vbproj -nologo -v q
rm -rf install
mkdir install
mono stubs/bin/Debug/net48/StandInInstall.exe install "${1:-1.30}"
gcc -shared -fPIC -o install/libwin32stub.so stubs/win32stub.c
gcc -o install/tqgame stubs/tqgame.c
cp src/bin/Debug/net48/TQPortableNET.exe src/bin/Debug/net48/TQPortableNET.exe.config install/
cd install
MONO_IOMAP=all exec mono TQPortableNET.exe
