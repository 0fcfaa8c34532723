#!/usr/bin/env bash
# Builds every part and runs all tests under Mono (see README.md).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build RenleLor.slnx -c Release
bin="$PWD/RenleLor/bin/Release/net48"

# The stand-ins for the servers the program calls, on 127.0.0.1 (README.md, "Servers").
data=$(mktemp -d)
mono stubs/Services/bin/Release/net48/Services.exe 8731 "$data/reports" & services=$!
mono stubs/Mail/bin/Release/net48/Mail.exe 2525 "$data/mail" & mail=$!
mono stubs/CDDB/bin/Release/net48/CDDB.exe 8880 & cddb=$!
trap 'kill $services $mail $cddb 2>/dev/null || true' EXIT
for port in 8731 2525 8880; do
  for _ in $(seq 100); do (echo > /dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.1; done
done
export RENLELOR_TEST_SERVERDATA="$data" MONO_REGISTRY_PATH="$data/registry"

# Mono: Windows paths (MONO_IOMAP), the native shell stand-in (stubs/WinShell) and a display for the forms.
export MONO_IOMAP=all LD_LIBRARY_PATH="$bin" LD_PRELOAD="$bin/libshell32.so"
xvfb-run -a dotnet test tests/ICext.Tests -c Release --no-build
# The program keeps its state in globals and windows: each test class runs in a process of its own.
failed=0
for file in tests/RenleLor.Tests/*Tests.vb; do
  class=$(basename "$file" .vb)
  xvfb-run -a dotnet test tests/RenleLor.Tests -c Release --no-build --filter "FullyQualifiedName~RenleLor.Tests.$class." || failed=1
done
exit $failed
