#!/usr/bin/env bash
# Builds and runs the tests, one test class per test process: the classes go through the program's
# module state (AppCore, Datas, Services, AppSettings), which one process keeps between them.
# The program's own foreground threads (FillMenues, loads, timers) can keep a test host alive after
# its tests have finished: once xunit reports "Finished", the host is stopped.
# Needs the stand-in server (stubs/Server/run-server.sh start) and Xvfb; ends with "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
project=tests/mSecureReader.Tests/mSecureReader.Tests.vbproj
dotnet build "$project" -nologo -v q || exit 1
passed=0; failed=0
for class in $(grep -l "<Fact" tests/mSecureReader.Tests/*.vb | xargs grep -ho "^Public Class [A-Za-z0-9_]*" | awk '{print $3}' | sort); do
  log=$(mktemp)
  setsid xvfb-run -a dotnet test "$project" --no-build --filter "FullyQualifiedName~mSecureReader.Tests.$class." --logger "console;verbosity=normal" > "$log" 2>&1 &
  pid=$!
  for _ in $(seq 1 600); do
    sleep 0.5
    kill -0 "$pid" 2>/dev/null || break
    if grep -q "Finished: *mSecureReader.Tests" "$log"; then sleep 5; break; fi
  done
  kill -- -"$pid" 2>/dev/null; wait "$pid" 2>/dev/null
  p=$(grep -cE "^\s+Passed " "$log"); f=$(grep -cE "^\s+Failed " "$log")
  [ $((p + f)) -gt 0 ] || f=1
  passed=$((passed + p)); failed=$((failed + f))
  echo "$class: $p passed, $f failed"
  [ "$f" = "0" ] || grep -vE "^\s+at " "$log" | tail -40
  rm -f "$log"
done
echo "$passed passed, $failed failed"
[ "$failed" = "0" ]
