#!/usr/bin/env bash
# Builds every project and runs every test: MariaDB with the schema, the native stand-ins, the
# solution, then the test projects under Mono (and Xvfb, for the tests that open windows).
set -euo pipefail
here=$(cd "$(dirname "$0")/.." && pwd)
cd "$here"
tools/db.sh
DAEMON_DB=mascotdaemon_test tools/db.sh
if [ -f stubs/native/Makefile ]; then make -s -C stubs/native; fi
dotnet build Daemon.slnx -nologo -v q
export LD_LIBRARY_PATH="$here/stubs/native/lib${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
export MONO_IOMAP=all
# A private X server for the tests that open windows, on the first display that it can take;
# the tests start only once it answers.
export XAUTHORITY=/dev/null
xlog=$(mktemp)
xpid=
trap 'if [ -n "$xpid" ]; then kill $xpid 2>/dev/null || true; fi; rm -f "$xlog"' EXIT
n=99
for _ in $(seq 10); do
  while [ -e "/tmp/.X$n-lock" ] || [ -e "/tmp/.X11-unix/X$n" ]; do n=$((n + 1)); done
  Xvfb ":$n" -screen 0 1280x1024x24 -nolisten tcp >"$xlog" 2>&1 &
  xpid=$!
  for _ in $(seq 100); do
    xdpyinfo -display ":$n" >/dev/null 2>&1 && break 2
    kill -0 $xpid 2>/dev/null || break
    sleep 0.1
  done
  kill $xpid 2>/dev/null || true
  cat "$xlog" >&2
  n=$((n + 1))
done
DISPLAY=":$n" dotnet test Daemon.slnx --no-build -nologo
