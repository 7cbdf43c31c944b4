#!/bin/sh
# Stand-in for the search server (stubs/SearchServer): lays out a "local install" of it, the folder the
# engine's local execution uses (modGlobal.GetMascotExecutablePath, clsJob.ExecMascot):
#   <installDir>/x-cgi/ms-status.exe  <installDir>/bin/ms-searchcontrol.exe  <installDir>/cgi/nph-mascot.exe
#   <installDir>/state-folder.txt     the state folder shared with the running server
# Usage: make-local-install.sh <installDir> <stateFolder> [<build output folder>]
# Build first (dotnet build Daemon.slnx). The engine finds the install through the registry value
# MonitorFolder (SOFTWARE\QuasaNix\Mascot\1.00) = <installDir>/bin, without a trailing separator.
set -e
[ $# -ge 2 ] || { echo "usage: $0 <installDir> <stateFolder> [<build output folder>]" >&2; exit 2; }
here=$(cd "$(dirname "$0")" && pwd)
out=${3:-$here/bin/Debug/net48}
[ -f "$out/SearchServer.exe" ] || { echo "no $out/SearchServer.exe: build first" >&2; exit 1; }
mkdir -p "$1/x-cgi" "$1/bin" "$1/cgi" "$2"
install=$(cd "$1" && pwd)
state=$(cd "$2" && pwd)
cp "$out/SearchServer.exe" "$install/x-cgi/ms-status.exe"
cp "$out/SearchServer.exe" "$install/bin/ms-searchcontrol.exe"
cp "$out/SearchServer.exe" "$install/cgi/nph-mascot.exe"
chmod +x "$install/x-cgi/ms-status.exe" "$install/bin/ms-searchcontrol.exe" "$install/cgi/nph-mascot.exe"
echo "$state" > "$install/state-folder.txt"
echo "local install in $install (state folder $state); MonitorFolder=$install/bin"
