#!/usr/bin/env bash
# Builds DirectVac II and its stand-ins, plugs in two simulated valves (firmware 1.8.2x on
# /dev/ttyUSB0, 1.7.3 on /dev/ttyUSB1), starts the firmware service stand-in and runs the
# program with the serial-line shim preloaded. Closing the window ends them all.
# Run as root (the valves are linked under /dev) with a display, e.g. xvfb-run -a bash start.sh.
set -euo pipefail
cd "$(dirname "$0")"
gcc -shared -fPIC -O2 -o stubs/SerialLineShim/libserialshim.so stubs/SerialLineShim/serialshim.c -ldl
for project in src/ButterFlyControl.vbproj stubs/ValveSimulator/ValveSimulator.vbproj stubs/FirmwareService/FirmwareService.vbproj; do
  dotnet build "$project" -nologo -v quiet
done

pids=()
trap 'kill "${pids[@]}" 2>/dev/null; wait' EXIT
mono stubs/FirmwareService/bin/Debug/net48/FirmwareService.exe & pids+=($!)
valve() { mono stubs/ValveSimulator/bin/Debug/net48/ValveSimulator.exe "$@" & pids+=($!); }
valve /dev/ttyUSB0 1.8.2x P108389 18-0042
valve /dev/ttyUSB1 1.7.3 P108436 17-0007 3 20
for _ in $(seq 100); do [[ -e /dev/ttyUSB0 && -e /dev/ttyUSB1 ]] && break; sleep 0.1; done

LD_PRELOAD="$PWD/stubs/SerialLineShim/libserialshim.so" mono src/bin/Debug/net48/ButterFlyControl.exe
