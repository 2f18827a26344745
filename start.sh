#!/usr/bin/env bash
# Builds the program and the stand-in of the directory module, starts the stand-in on COM1 (options
# after ./start.sh go to it, e.g. --system top --mode 1 --address 2 --width 16), then starts the
# program under Mono with MONO_IOMAP=all, in the build folder, with the native shim that lets
# Mono's SerialPort open the stand-in's pty.
set -euo pipefail
cd "$(dirname "$0")"
here=$PWD
dotnet build src/1249.vbproj -nologo -v q
dotnet build stubs/DirectoryModule/DirectoryModule.vbproj -nologo -v q
mkdir -p stubs/bin
gcc -shared -fPIC -O2 -o stubs/bin/pty_shim.so stubs/pty_shim.c -ldl
cd src/bin/Debug/net48
mono "$here/stubs/DirectoryModule/bin/Debug/net48/DirectoryModule.exe" --port 1 --system simplebus --mode 0 --address 0 --file module.txt "$@" &
module=$!
trap 'kill $module 2>/dev/null' EXIT
sleep 1
export MONO_HELP_VIEWER=${MONO_HELP_VIEWER:-xdg-open}
LD_PRELOAD=$here/stubs/bin/pty_shim.so MONO_IOMAP=all mono 1249.exe
