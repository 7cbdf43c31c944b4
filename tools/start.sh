#!/usr/bin/env bash
# Starts the daemon engine in console mode (-debug) with its tray window, as a user would:
# the database (MariaDB through ODBC, or engine 5 on SQLite), the search server stand-in, then the
# engine with a writable copy of settings/ (its registry preferences, read through MONO_REGISTRY_PATH).
#   DAEMON_PORT    port of the search server stand-in (8765)
#   DAEMON_RUN     folder for the run: registry copy, app data, peak lists, log, server state (run/)
#   DAEMON_ENGINE  2 = MariaDB through ODBC (default), 5 = the embedded engine (SQLite file in DAEMON_RUN)
#   DAEMON_SERVICE 1 = run it as a service under mono-service instead (service key in the run's registry,
#                  no window; stop with Ctrl-C or kill $(cat DAEMON_RUN/service.lock))
# Extra arguments go to the search server stand-in (e.g. --security).
set -euo pipefail
here=$(cd "$(dirname "$0")/.." && pwd)
port=${DAEMON_PORT:-8765}
run=$(mkdir -p "${DAEMON_RUN:-$here/run}" && cd "${DAEMON_RUN:-$here/run}" && pwd)
engine=${DAEMON_ENGINE:-2}
cd "$here"
[ -f Service/src/bin/Debug/net48/Service.exe ] || dotnet build Daemon.slnx -nologo -v q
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
  -e "s|@PORT@|$port|g" -e "s|@RUN@|$run|g" -e "s|@REPO@|$here|g" -e "s|@ENGINE@|$engine|g" -e "s|@DATABASE@|$database|g" {} +

export LD_LIBRARY_PATH="$here/stubs/native/lib${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
export MONO_IOMAP=all MONO_REGISTRY_PATH="$run/registry"

mono stubs/SearchServer/bin/Debug/net48/SearchServer.exe "$port" "$run/server" "$@" > "$run/server.log" 2>&1 &
server=$!
trap 'kill $server 2>/dev/null' EXIT
for i in $(seq 1 30); do curl -s "http://127.0.0.1:$port/cgi/client.pl?version" >/dev/null && break; sleep 0.5; done

cd "$run"
if [ -n "${DAEMON_SERVICE:-}" ]; then
  key="$run/registry/LocalMachine/system/currentcontrolset/services/mascotdaemonengine"
  mkdir -p "$key" && sed "s|@EXE@|$here/Service/src/bin/Debug/net48/Service.exe|" "$here/settings/service/values.xml" > "$key/values.xml"
  mono-service --no-daemon -l:"$run/service.lock" "$here/Service/src/bin/Debug/net48/Service.exe"
elif [ -n "${DISPLAY:-}" ]; then
  mono "$here/Service/src/bin/Debug/net48/Service.exe" -debug
else
  xvfb-run -a mono "$here/Service/src/bin/Debug/net48/Service.exe" -debug
fi
