#!/bin/sh
# Starts RenleLor under Mono from the folder this script lies in (the build's output folder): Windows paths
# (MONO_IOMAP), and the native shell stand-in (stubs/WinShell) for the program and the helpers it starts.
here=$(cd "$(dirname "$0")" && pwd)
export MONO_IOMAP=all LD_LIBRARY_PATH="$here${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}" LD_PRELOAD="$here/libshell32.so${LD_PRELOAD:+:$LD_PRELOAD}"
exec mono "$here/RenleLor.exe" "$@"
