#!/usr/bin/env bash
# Stand-in for the USBPIO-24 board on a serial line. Builds the board program (Board.vb) and the
# modem-line preload (modemlines.c) into stubs/bin; then, given PORT PORTB ADC (for example COM1 A5 2748),
# links a pseudo-terminal as ./PORT in the working directory and runs the board on it, with port B's pins
# at PORTB (hex) and ADC channel 00 reading ADC (0..4095); the board says on standard error when it is
# ready, and reports there each level latched on a port. With no arguments it only builds.
set -e
here=$(cd "$(dirname "$0")" && pwd)
[ "$here/bin/modemlines.so" -nt "$here/modemlines.c" ] ||
    { mkdir -p "$here/bin" && gcc -shared -fPIC -o "$here/bin/modemlines.so" "$here/modemlines.c" -ldl; }
[ "$here/bin/Board.exe" -nt "$here/Board.vb" ] || dotnet build "$here" -o "$here/bin" -nologo -v q
[ $# -eq 0 ] || exec socat pty,link="$1",rawer,echo=0 exec:"mono $here/bin/Board.exe $2 $3"
