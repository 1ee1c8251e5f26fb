#!/usr/bin/env bash
# Builds the program, the device's stand-in and the tests, starts the pty pair and the stand-in
# (stubs/), then runs the tests under Xvfb with the pty shim preloaded.
set -eu
cd "$(dirname "$0")/.."
gcc -shared -fPIC -o stubs/pty_leitung.so stubs/pty_leitung.c -ldl
dotnet build stubs/Geraet.vbproj -nologo -v q
dotnet build tests/iso1685FRSetv2.Tests.vbproj -nologo -v q

arbeit=$(mktemp -d)
export GERAET_PORT=/dev/ttyUSB0 GERAET_LOG=$arbeit/geraet.log
socat pty,raw,echo=0,link=$GERAET_PORT pty,raw,echo=0,link=$arbeit/geraet & paar=$!
trap 'kill $paar $geraet 2>/dev/null; true' EXIT
for i in $(seq 50); do [ -e "$arbeit/geraet" ] && break; sleep 0.1; done
mono stubs/bin/Debug/net48/Geraet.exe port=$arbeit/geraet > "$GERAET_LOG" 2>&1 & geraet=$!
sleep 1

runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
timeout 900 xvfb-run -a env LANG=de_DE.UTF-8 LD_PRELOAD=$PWD/stubs/pty_leitung.so mono "$runner" tests/bin/Debug/net48/iso1685FR_Set_v2.Tests.dll -parallel none
