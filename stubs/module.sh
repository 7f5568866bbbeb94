#!/bin/sh
# Stand-in for the module's serial line: a socat pseudo-terminal whose program end is the link
# COM3 in the working folder, joined to the DP40Device stand-in. $1 is the module's station.
exec socat PTY,link=COM3,raw,echo=0 EXEC:"mono $(dirname "$0")/DP40Device/bin/Debug/net48/DP40Device.exe ${1:-1}"
