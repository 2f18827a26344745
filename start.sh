#!/usr/bin/env bash
# Builds the program and starts it under Mono (MONO_IOMAP=all lets its Windows paths work),
# with the build folder as working directory.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/1249.vbproj -nologo -v q
cd src/bin/Debug/net48
MONO_IOMAP=all exec mono 1249.exe "$@"
