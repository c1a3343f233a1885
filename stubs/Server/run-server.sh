#!/usr/bin/env bash
# Stand-in for the publisher's web services: builds stubs/Server if needed and starts it under Mono in the background.
# Usage: run-server.sh [start|stop] [port]   (port default 8731; SERVER_DATA_DIR: working data folder, seeded from data/ when missing)
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
cmd="${1:-start}"; port="${2:-${SERVER_PORT:-8731}}"
data="${SERVER_DATA_DIR:-$here/bin/data}"
pidfile="$here/bin/server-$port.pid"
exe="$here/bin/Debug/net48/Server.exe"

if [ "$cmd" = "stop" ]; then
  [ -f "$pidfile" ] && kill "$(cat "$pidfile")" 2>/dev/null || true
  rm -f "$pidfile"; exit 0
fi
if curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$port/generate_204" 2>/dev/null | grep -q 204; then
  echo "stand-in server already running on port $port"; exit 0
fi
if [ ! -f "$exe" ] || [ -n "$(find "$here" "$here/../../004_mSecureReaderDataAccess/src" -name '*.vb' -newer "$exe" -print -quit)" ]; then
  dotnet build "$here/Server.vbproj" -nologo -v q >&2
fi
[ -d "$data" ] || { mkdir -p "$(dirname "$data")"; cp -r "$here/data" "$data"; }
mkdir -p "$here/bin"
nohup mono "$exe" "$port" "$data" > "$here/bin/server-$port.log" 2>&1 &
echo $! > "$pidfile"
for _ in $(seq 1 60); do
  if curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$port/generate_204" 2>/dev/null | grep -q 204; then
    echo "stand-in server started on port $port (pid $(cat "$pidfile"), data $data)"; exit 0
  fi
  sleep 0.5
done
echo "stand-in server did not start, see $here/bin/server-$port.log" >&2; exit 1
