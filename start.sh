#!/bin/bash
# Starts RegWeighing on the current DISPLAY: builds it, starts its database and the scale stand-in
# on the port and protocol the settings name (COM1, CAS by default), then the program with the
# stand-in for the serial event thread (stubs/scale/SerialEvents).
# The stand-in's weight and status: SCALE_WEIGHT (default 1250), SCALE_STATUS (default ST).
set -e
cd "$(dirname "$0")"
dotnet build src >/dev/null
dotnet build stubs/scale >/dev/null
dotnet build stubs/scale/SerialEvents >/dev/null
gcc -shared -fPIC -o stubs/scale/ptyshim.so stubs/scale/ptyshim.c -ldl
bash stubs/db.sh
setting() { mariadb -N regweighing -e "SELECT hodnota FROM konfigurace WHERE klic='$1'"; }
port=$(setting COMPort); proto=$(setting Proto)
cd src/bin/Debug/net48
cp ../../../../stubs/scale/SerialEvents/bin/Debug/net48/SerialEvents.exe .
../../../../stubs/scale/port.sh "COM${port:-1}" "${proto:-0}" "${SCALE_WEIGHT:-1250}" "${SCALE_STATUS:-ST}" &
scale=$!
sleep 1
LD_PRELOAD="$PWD/../../../../stubs/scale/ptyshim.so" MONO_IOMAP=all LANG=cs_CZ.UTF-8 mono SerialEvents.exe RegWeighing.exe || true
kill $scale
