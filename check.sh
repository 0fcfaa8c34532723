#!/usr/bin/env bash
# Builds every part and runs all tests under Mono (see README.md).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build RenleLor.slnx -c Release
bin="$PWD/001_RenleLor/src/bin/Release/net48"
[ -e "$bin/libshell32.so" ] || bin="$PWD/002_ICext/src/bin/Release/net48"
# Mono: Windows paths (MONO_IOMAP), the native shell stand-in (stubs/WinShell) and a display for the forms.
MONO_IOMAP=all LD_LIBRARY_PATH="$bin" LD_PRELOAD="$bin/libshell32.so" \
  xvfb-run -a dotnet test RenleLor.slnx -c Release --no-build
