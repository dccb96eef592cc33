#!/usr/bin/env bash
# stop-serial.sh: stops a BoardStandIn serial setup (stand-in for the USB-serial evaluation board)
# started by start-serial.sh. Usage: stop-serial.sh <run dir printed by start-serial.sh>
# Kills exactly the pids listed in <dir>/pids (socat and the stand-in) and removes the ttyUSB link.
set -u
dir="${1:?usage: stop-serial.sh <run dir>}"
if [ -f "$dir/pids" ]; then
  while read -r pid; do [ -n "$pid" ] && kill "$pid" 2>/dev/null; done <"$dir/pids"
  rm -f "$dir/pids"
fi
if [ -f "$dir/port" ]; then
  port="$(cat "$dir/port")"
  [ -L "$port" ] && rm -f "$port"
  rm -f "$dir/port"
fi
