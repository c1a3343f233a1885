#!/usr/bin/env bash
# Starts mSecure Reader: builds it, starts the stand-in for the publisher's web services
# (stubs/Server) if it is not running, then the program under Mono (on $DISPLAY, else under Xvfb).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build mSecureReader.slnx -nologo -v q >&2
bash stubs/Server/run-server.sh start
exe=002_mSecureReaderWindows/src/bin/Debug/net48/mSecureReaderWindows.exe
if [ -n "${DISPLAY:-}" ]; then
  exec mono "$exe" "$@"
else
  exec xvfb-run -a -s "-screen 0 1400x900x24" mono "$exe" "$@"
fi
