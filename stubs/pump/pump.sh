#!/usr/bin/env bash
# Stand-in titration pump. Builds modemlines.so beside this script (preload it into the program so
# that Mono's SerialPort opens a pseudo-terminal), then serves a pseudo-terminal at PUMP_PORT
# (/dev/ttyUSB9 where unset) that answers each line with the next of the replies given as
# arguments, in turn, ending each with CR LF: OK where none are given.
#   bash stubs/pump/pump.sh            answers OK
#   bash stubs/pump/pump.sh BUSY       answers BUSY (the program logs ADDITION NOT CONFIRMED)
set -e
here=$(cd "$(dirname "$0")" && pwd)
gcc -shared -fPIC -o "$here/modemlines.so" "$here/modemlines.c" -ldl
[ $# -gt 0 ] || set -- OK
export PUMP_REPLIES="$*"
exec socat pty,raw,echo=0,link="${PUMP_PORT:-/dev/ttyUSB9}" SYSTEM:'set -- $PUMP_REPLIES; while read -r line; do printf "%s\\\\r\\\\n" "$1"; set -- "$@" "$1"; shift; done'
