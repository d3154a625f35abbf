#!/usr/bin/env bash
# Starts the stand-in scanner: builds ptymodem.so (LD_PRELOAD library that lets Mono's SerialPort open a pty), makes a
# pty pair with socat and runs scanner.py on one end. Usage: start.sh [DIR] [scanner.py options] ; DIR defaults to
# /tmp/freescan-scanner. The program's end is DIR/scanner (set the ComPort setting to it), the stand-in's DIR/scanner.stub;
# the process ids go to DIR/pids. "start.sh DIR --lib-only" only builds DIR/ptymodem.so.
set -e
here="$(cd "$(dirname "$0")" && pwd)"
dir="${1:-/tmp/freescan-scanner}"; shift || true
mkdir -p "$dir"
[ "$dir/ptymodem.so" -nt "$here/ptymodem.c" ] || cc -shared -fPIC -O2 -o "$dir/ptymodem.so" "$here/ptymodem.c" -ldl
[ "$1" = "--lib-only" ] && exit 0
rm -f "$dir/scanner" "$dir/scanner.stub"
socat pty,raw,echo=0,link="$dir/scanner" pty,raw,echo=0,link="$dir/scanner.stub" & echo $! > "$dir/pids"
for i in $(seq 50); do [ -e "$dir/scanner" ] && [ -e "$dir/scanner.stub" ] && break; sleep 0.1; done
python3 "$here/scanner.py" "$dir/scanner.stub" "$@" & echo $! >> "$dir/pids"
for i in $(seq 50); do ls -l /proc/$!/fd 2>/dev/null | grep -q /dev/pts && break; sleep 0.1; done
echo "scanner on $dir/scanner; LD_PRELOAD=$dir/ptymodem.so; stop: kill \$(cat $dir/pids)"
