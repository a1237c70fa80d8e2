#!/usr/bin/env bash
# Builds the serial-line shim, then builds and runs every test under a virtual display.
set -euo pipefail
cd "$(dirname "$0")/.."
gcc -shared -fPIC -O2 -o stubs/SerialLineShim/libserialshim.so stubs/SerialLineShim/serialshim.c -ldl
LD_PRELOAD="$PWD/stubs/SerialLineShim/libserialshim.so" xvfb-run -a -s "-screen 0 1600x1200x24" dotnet test tests/ButterFlyControl.Tests "$@"
