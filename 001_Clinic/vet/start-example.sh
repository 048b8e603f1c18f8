#!/usr/bin/env bash
# Starts the vet screens' database (db/start-db.sh), builds the example and opens a screen under
# Mono: ./start-example.sh [inspect [symptom_code] | category [id] | producttype [id] | selling]
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
need=""
command -v mono >/dev/null || need="$need mono-complete"
command -v xvfb-run >/dev/null || need="$need xvfb xauth"
[ -n "$(fc-list FreeSerif:lang=th 2>/dev/null)" ] || need="$need fonts-freefont-ttf"
if [ -n "$need" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
bash "$here/db/start-db.sh"
dotnet build "$here/Example/Example.csproj" -nologo -v q
# Tahoma with Thai whose lines fit the screens' labels and grid rows (see the file).
export FONTCONFIG_FILE="$here/Example/tahoma.conf"
cd "$here/Example/bin/Debug/net48"
if [ -n "${DISPLAY:-}" ]; then
  exec mono VetExample.exe "$@"
else
  exec xvfb-run -a mono VetExample.exe "$@"
fi
