#!/usr/bin/env bash
# Stand-in for a serial port with a loopback plug, for a machine with no serial port to spare.
# It builds uart-registers.so (the stand-in for the UART's registers, see uart-registers.c) and
# makes two pseudo-terminals with socat, named so that SerialPort.GetPortNames lists them:
#   /dev/ttyUSB-loopback   sends every byte back (the plug in place)
#   /dev/ttyUSB-unplugged  takes the bytes and sends nothing back (the plug pulled out)
# Then it starts the program, or runs the command it is given, with that library preloaded, and
# removes both ports when it ends. It needs socat, cc and root (the ports stand in /dev).
set -eu
here=$(cd "$(dirname "$0")" && pwd)
cc -shared -fPIC -o "$here/uart-registers.so" "$here/uart-registers.c" -ldl
socat PTY,link=/dev/ttyUSB-loopback,raw,echo=0 PIPE &
loopback=$!
socat -u PTY,link=/dev/ttyUSB-unplugged,raw,echo=0 OPEN:/dev/null &
unplugged=$!
trap 'kill $loopback $unplugged 2>/dev/null' EXIT
for _ in $(seq 50); do
    [ -e /dev/ttyUSB-loopback ] && [ -e /dev/ttyUSB-unplugged ] && break
    sleep 0.1
done
[ $# -gt 0 ] || set -- mono "$here/../src/bin/Debug/net48/SerialLoopback.exe"
LD_PRELOAD="$here/uart-registers.so" "$@"
