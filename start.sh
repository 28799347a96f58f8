#!/bin/bash
# Starts PCtool against the stand-in simulator (stubs/Simulator) on a virtual serial line (socat),
# building first if needed, and stops both when PCtool exits.
# Usage: ./start.sh [PGN1 width] [PGN2 width] [total fuel L] [engine hours h] [revolutions] [total distance km] [fault count]
# The arguments go to the simulator. The line's PC end is COM<n> in PCtool's output folder, n being
# the port stored in its Default.txt (COM1 as shipped), so Connect opens it.
set -e
cd "$(dirname "$0")"
root=$PWD
out=$root/PCtool/bin/Debug/net48
[ -f "$out/PCtool.exe" ] && [ -f stubs/Simulator/bin/pty_ioctl.so ] || dotnet build PCtool.slnx
export LD_PRELOAD=$root/stubs/Simulator/bin/pty_ioctl.so
cd "$out"
n=$(sed -n '1s#//.*##p' Default.txt | tr -d ' \r')
rm -f "COM${n:-1}" SIM
socat pty,raw,echo=0,link="COM${n:-1}" pty,raw,echo=0,link=SIM &
line=$!
trap 'kill $line $sim 2>/dev/null' EXIT
while [ ! -e SIM ]; do sleep 0.1; done
mono "$root/stubs/Simulator/bin/Debug/net48/Simulator.exe" SIM "$@" &
sim=$!
if [ -n "$DISPLAY" ]; then mono PCtool.exe; else xvfb-run -a mono PCtool.exe; fi
