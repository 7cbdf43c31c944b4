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
xvfb-run -a dotnet test Daemon.slnx --no-build -nologo
