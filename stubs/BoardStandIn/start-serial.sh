#!/usr/bin/env bash
# start-serial.sh: starts BoardStandIn (stand-in for the USB-serial evaluation board) behind a
# socat pty pair whose program-side end is a /dev/ttyUSB<n> symlink, so SerialPort.GetPortNames()
# lists it, and writes a Mono config that lets Mono's SerialPort open that pty.
#
# Usage: start-serial.sh [--tty N] [--dir DIR] [BoardStandIn options...]
#   --tty N   use /dev/ttyUSB<N> (default: the first N with no /dev/ttyUSB<N>)
#   --dir D   run directory for the board link, mono config, logs and pids
#             (default /tmp/boardstandin-ttyUSB<N>)
#   other options go to BoardStandIn.exe, e.g. --force 1,2,3,0.1,0.2,0.3 --protocol spi --log
# It prints three lines: PORT=/dev/ttyUSB<N>, MONO_CONFIG=<file>, DIR=<run dir>.
# Run the program under test with MONO_CONFIG=<file>. Stop with: stop-serial.sh <run dir>
# (kills the pids in <run dir>/pids and removes the /dev/ttyUSB<N> link).
# Needs root (to create /dev/ttyUSB<N>), socat and mono; builds the stand-in if it is not built.
# System paths used (unavoidable): /etc/mono/config (copied) and libMonoPosixHelper.so (searched
# under /usr/lib, /usr/local/lib, then /usr and /opt).
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
n=""; dir=""; args=()
while [ $# -gt 0 ]; do
  case "$1" in
    --tty) n="$2"; shift 2 ;;
    --dir) dir="$2"; shift 2 ;;
    *) args+=("$1"); shift ;;
  esac
done
if [ -z "$n" ]; then n=0; while [ -e "/dev/ttyUSB$n" ] || [ -L "/dev/ttyUSB$n" ]; do n=$((n+1)); done; fi
port="/dev/ttyUSB$n"
dir="${dir:-/tmp/boardstandin-ttyUSB$n}"
mkdir -p "$dir"

exe="$here/bin/Release/net48/BoardStandIn.exe"
if [ ! -f "$exe" ]; then (cd "$here" && dotnet build -c Release >"$dir/build.log" 2>&1); fi

# Mono config: the global one, with MonoPosixHelper's serial entry points mapped so that the
# termios/modem-line calls that fail on a pty (set_attributes, set_signal) go to libc's abs(),
# and the rest go to libMonoPosixHelper.so by full path ($mono_libdir is not expanded in dllentry).
helper=""
for f in /usr/lib/libMonoPosixHelper.so /usr/lib/mono/libMonoPosixHelper.so /usr/local/lib/libMonoPosixHelper.so; do
  [ -f "$f" ] && { helper="$f"; break; }
done
[ -n "$helper" ] || helper="$(find /usr /opt -name libMonoPosixHelper.so 2>/dev/null | head -n1)"
[ -n "$helper" ] || { echo "libMonoPosixHelper.so not found" >&2; exit 1; }
cfg="$dir/mono-config"
{
  echo "  <dllmap dll=\"MonoPosixHelper\" target=\"$helper\" os=\"!windows\">"
  echo "    <dllentry dll=\"libc.so.6\" name=\"set_attributes\" target=\"abs\"/>"
  echo "    <dllentry dll=\"libc.so.6\" name=\"set_signal\" target=\"abs\"/>"
  for e in open_serial read_serial poll_serial write_serial close_serial breakprop discard_buffer \
           get_bytes_in_buffer get_signals is_baud_rate_legal; do
    echo "    <dllentry dll=\"$helper\" name=\"$e\" target=\"$e\"/>"
  done
  echo "  </dllmap>"
} >"$dir/dllmap.xml"
# Replace the global MonoPosixHelper line with the block above.
awk -v block="$dir/dllmap.xml" '
  /<dllmap dll="MonoPosixHelper"/ { while ((getline l < block) > 0) print l; next }
  { print }' /etc/mono/config >"$cfg"

rm -f "$port" "$dir/board"
socat -d -d "pty,raw,echo=0,link=$port" "pty,raw,echo=0,link=$dir/board" >"$dir/socat.log" 2>&1 &
echo $! >"$dir/pids"
for _ in $(seq 50); do [ -e "$port" ] && [ -e "$dir/board" ] && break; sleep 0.1; done
[ -e "$dir/board" ] || { echo "socat did not create the pty pair (see $dir/socat.log)" >&2; exit 1; }

mono "$exe" serial "$dir/board" "${args[@]+"${args[@]}"}" >"$dir/standin.log" 2>&1 &
echo $! >>"$dir/pids"
# Ready once it has opened its end of the pair.
for _ in $(seq 300); do grep -q "serial on" "$dir/standin.log" 2>/dev/null && break; sleep 0.1; done
echo "$port" >"$dir/port"
echo "PORT=$port"
echo "MONO_CONFIG=$cfg"
echo "DIR=$dir"
