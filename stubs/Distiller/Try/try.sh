#!/usr/bin/env bash
# Try harness for a Distiller task (see Program.cs): prepares the run exactly as tools/start.sh does
# (database, search server stand-in, registry copy) and then runs the engine through DistillerTry.exe,
# which takes the Distiller host stand-in as licensed in its own process once the engine's licence
# check has refused it. Same variables as tools/start.sh: DAEMON_PORT, DAEMON_RUN, DAEMON_ENGINE, DAEMON_DB.
set -euo pipefail
here=$(cd "$(dirname "$0")/../../.." && pwd)
port=${DAEMON_PORT:-8765}
run=$(mkdir -p "${DAEMON_RUN:-$here/run}" && cd "${DAEMON_RUN:-$here/run}" && pwd)
engine=${DAEMON_ENGINE:-2}
cd "$here"
[ -f stubs/Distiller/Try/bin/Debug/net48/DistillerTry.exe ] || dotnet build Daemon.slnx -nologo -v q
make -s -C stubs/native

if [ "$engine" = 5 ]; then
  database="$run/daemon.db"
  [ -f "$database" ] || sqlite3 "$database" < schema/sqlite.sql
else
  tools/db.sh
  database="Database=${DAEMON_DB:-mascotdaemon};"
fi

mkdir -p "$run/appdata/MGF" "$run/server"
rm -rf "$run/registry"
cp -r settings/registry "$run/registry"
[ -d settings/appdata ] && cp -rn settings/appdata/. "$run/appdata/"
find "$run/registry" -name values.xml -exec sed -i \
  -e "s|@PORT@|$port|g" -e "s|@RUN@|$run|g" -e "s|@ENGINE@|$engine|g" -e "s|@DATABASE@|$database|g" {} +

export LD_LIBRARY_PATH="$here/stubs/native/lib${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
export MONO_IOMAP=all MONO_REGISTRY_PATH="$run/registry"

mono stubs/SearchServer/bin/Debug/net48/SearchServer.exe "$port" "$run/server" "$@" > "$run/server.log" 2>&1 &
server=$!
trap 'kill $server 2>/dev/null' EXIT
for i in $(seq 1 30); do curl -s "http://127.0.0.1:$port/cgi/client.pl?version" >/dev/null && break; sleep 0.5; done

cd "$run"
if [ -n "${DISPLAY:-}" ]; then
  mono "$here/stubs/Distiller/Try/bin/Debug/net48/DistillerTry.exe" -debug
else
  xvfb-run -a mono "$here/stubs/Distiller/Try/bin/Debug/net48/DistillerTry.exe" -debug
fi
