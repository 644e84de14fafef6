#!/usr/bin/env bash
# Stand-in for the serial line to the sensor board. It makes a socat pty pair whose program end is
# linked as $PORT (default /dev/ttyUSB9, a name Mono's SerialPort.GetPortNames lists), starts the
# stand-in board (stubs/Board, built by `dotnet build stubs/Board`) on the other end with
# $BOARD_ARGS (serial number, start brightness, grid width, grid height), and writes a copy of
# Mono's config that lets SerialPort.Open work on a pty (see ../shared/PLATFORM.md).
# Each line on this script's standard input presses the board's button.
# Usage: bash stubs/serial-line.sh [COMMAND...]
#   COMMAND runs with MONO_CONFIG and MONO_IOMAP=all set, and the script ends when it ends;
#   without one, the script ends when the board's standard input ends.
set -u
here=$(cd "$(dirname "$0")" && pwd)
port=${PORT:-/dev/ttyUSB9}
dir=$(mktemp -d)
awk '/<dllmap dll="MonoPosixHelper"/ && !done { print "<dllmap dll=\"MonoPosixHelper\" os=\"!windows\"><dllentry dll=\"libc.so.6\" name=\"set_signal\" target=\"abs\"/></dllmap>"; done = 1 } { print }' /etc/mono/config > "$dir/config"
socat pty,raw,echo=0,link="$port" pty,raw,echo=0,link="$dir/board" & line=$!
trap 'kill $line ${board:-} 2>/dev/null; rm -rf "$dir"' EXIT
while [ ! -e "$port" ] || [ ! -e "$dir/board" ]; do sleep 0.1; done
mono "$here/Board/bin/Debug/net48/Board.exe" "$dir/board" ${BOARD_ARGS:-} 0<&0 & board=$!
[ $# -gt 0 ] || { wait $board; exit; }
MONO_CONFIG=$dir/config MONO_IOMAP=all "$@"
