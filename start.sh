#!/usr/bin/env bash
# Starts the program against the stand-in drive: socat's pseudo-terminal pair, the stand-in drive on one end and
# the program, which lists the other end (ttyHOST) first in Communication's port list. Build first (README).
# For the firmware update, whose SerialPort lists only /dev/ttyS*, /dev/ttyUSB* and /dev/ttyACM*, that end is
# /dev/ttyUSB-standin<pid> when /dev may be written (root), and stubs/SerialLines is preloaded so that it opens.
# Arguments go on to the stand-in drive after its pty (README): ./start.sh 3210 20 for fault 0x3210 after 20 s,
# ./start.sh --newer for a newer drive.
cd "$(dirname "$0")"
dir=$(mktemp -d)
trap 'kill $(jobs -p) 2>/dev/null; rm -rf "$dir"' EXIT
link="$dir/ttyHOST"
[ -w /dev ] && link=/dev/ttyUSB-standin$$
socat pty,raw,echo=0,link="$link" pty,raw,echo=0,link="$dir/drive.pty" &
[ "$link" = "$dir/ttyHOST" ] || ln -s "$link" "$dir/ttyHOST"
mono stubs/StandInDrive/bin/Debug/net48/StandInDrive.exe "$dir/drive.pty" "$@" &
COMLIB_PORTS_DIR="$dir" MONO_IOMAP=all LD_PRELOAD="$PWD/stubs/SerialLines/bin/libseriallines.so" \
    mono GUI_TC1_ver_0_5/bin/Debug/net48/GUITC1ver05.exe
