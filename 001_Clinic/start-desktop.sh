#!/bin/bash
# Starts the desktop clinic program: the PostgreSQL database (db/start-db.sh), the
# synchronisation service stand-in (stubs/SyncService, http://127.0.0.1:8090/SyncData.asmx),
# then the built App.exe under mono on the current DISPLAY. Sign in with the seed user admin / admin.
set -e
HERE="$(cd "$(dirname "$0")" && pwd)"

need=""
command -v mono >/dev/null || need="$need mono-complete"
[ -x /usr/lib/postgresql/15/bin/initdb ] || need="$need postgresql-15"
if [ -n "$need" ]; then
  export DEBIAN_FRONTEND=noninteractive
  apt-get update -qq || true
  apt-get install -y -qq $need >/dev/null
fi
if [ -z "$DISPLAY" ]; then echo "DISPLAY is not set (start an X server, e.g. Xvfb :99, and export DISPLAY=:99)" >&2; exit 1; fi

bash "$HERE/db/start-db.sh"
dotnet build "$HERE/src/App.vbproj" -nologo -v q >/dev/null
dotnet build "$HERE/../stubs/SyncService/SyncService.vbproj" -nologo -v q >/dev/null
pkill -f "mono SyncService.exe" || true
(cd "$HERE/../stubs/SyncService/bin/Debug/net48" && nohup mono SyncService.exe > /tmp/clinic-sync.log 2>&1 &)
cd "$HERE/src/bin/Debug/net48"
MONO_IOMAP=all exec mono App.exe "$@"
