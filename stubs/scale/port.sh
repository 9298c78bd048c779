#!/bin/bash
# Part of the scale stand-in: links a serial pseudo-terminal as $1 (a path such as
# <program folder>/COM1) and puts the scale stand-in behind it: port.sh PORT PROTOCOL WEIGHT [STATUS]
# The program opening the port needs ptyshim.so preloaded (LD_PRELOAD).
here=$(cd "$(dirname "$0")" && pwd)
exec socat PTY,link="$1",raw,echo=0 EXEC:"mono $here/bin/Debug/net48/scale.exe $2 $3 ${4:-ST}"
