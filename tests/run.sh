#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono and Xvfb.
# Servers: the tests that need them read /srv/caldalix-server.env (written by stubs/server/start-servers.sh).
set -euo pipefail
here=$(cd "$(dirname "$0")/.." && pwd)
out="$here/tests/DalveTra.Tests/bin/Test"
# One run at a time: the tests share the server directory and the program's settings files.
exec 9>/tmp/caldalix-tests.lock
flock 9
dotnet build "$here/tests/DalveTra.Tests/DalveTra.Tests.vbproj" -o "$out" -nologo -v q
if [ -f /srv/caldalix-server.env ]; then set -a; . /srv/caldalix-server.env; set +a; fi
export MONO_IOMAP=all LANG=de_DE.UTF-8 windir='C:\Windows'
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:91
  Xvfb "$DISPLAY" -screen 0 1280x1024x24 >/dev/null 2>&1 &
  xvfb=$!
  trap 'kill $xvfb 2>/dev/null || true' EXIT
  sleep 1
fi
cd "$out"
# The summary line decides: a test process that ends early (the program's End) prints none.
# Mono may still fail in the forms' finalizers after the summary; that exit code does not count.
timeout 1800 mono DalveTra.Tests.exe "$@" | tee "$out/testlauf.log" || true
grep -q '^[0-9]* passed, 0 failed$' "$out/testlauf.log"
