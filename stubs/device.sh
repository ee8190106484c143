#!/bin/bash
# Stand-in for the charger / power-supply device on the serial line.
# Usage: stubs/device.sh PORT SEEDFILE [SLAVEADDR]     e.g. stubs/device.sh /dev/ttyUSB7 seed.txt 1
# socat makes a linked pty pair; the Modbus RTU slave (ModbusSlave.exe, built beforehand with
# `dotnet build stubs/ModbusSlave`) serves one end, PORT becomes a link to the other end once the
# slave has it open. Stays in the foreground until killed (TERM/INT), then removes PORT.
# The slave's stdout ("address value" per register write) is this script's stdout.
set -u
[ $# -ge 2 ] || { echo "usage: $0 PORT SEEDFILE [SLAVEADDR]" >&2; exit 2; }
port=$1 seed=$2 slave=${3:-1}
exe=$(dirname "$0")/ModbusSlave/bin/Debug/net48/ModbusSlave.exe
tmp=$(mktemp -d)
sp= sc= pts=
cleanup() { kill $sp $sc 2>/dev/null; wait; [ -L "$port" ] && [ "$(readlink "$port")" = "$pts" ] && rm -f "$port"; rm -rf "$tmp"; exit "${1:-0}"; }
trap cleanup TERM INT
[ -f "$exe" ] || { echo "$0: $exe not built" >&2; cleanup 1; }
[ -e "$port" ] && { echo "$0: $port already exists" >&2; cleanup 1; }
socat pty,raw,echo=0,link="$tmp/port" pty,raw,echo=0,link="$tmp/slave" & sc=$!
until [ -L "$tmp/port" ] && [ -L "$tmp/slave" ]; do kill -0 $sc 2>/dev/null || cleanup 1; sleep 0.05; done
pts=$(readlink "$tmp/port") inner=$(readlink "$tmp/slave")
mono "$exe" "$inner" "$seed" "$slave" & sp=$!
until ls -l /proc/$sp/fd 2>/dev/null | grep -q " $inner\$"; do kill -0 $sp 2>/dev/null || cleanup 1; sleep 0.05; done
ln -s "$pts" "$port" || cleanup 1
wait -n
cleanup 1
