#!/usr/bin/env bash
# Starts the desktop program Shipper.exe under Mono: prepares the carrier software stand-ins
# (stubs/carriers/setup.sh), serves the update server's version file on 127.0.0.1:8089, and runs
# the program. Without a licence (the licence server stand-in always refuses) the program shows
# the refusal and ends. Builds GaldeVan.Shipper first when Shipper.exe is missing.
set -euo pipefail
cd "$(dirname "$0")"
EXE=GaldeVan.Shipper/src/bin/Debug/net48/Shipper.exe
[ -f "$EXE" ] || dotnet build GaldeVan.Shipper/src/GaldeVan.Shipper.vbproj -nologo -v q
eval "$(stubs/carriers/setup.sh)"
python3 -m http.server 8089 --bind 127.0.0.1 --directory GaldeVan.Shipper/update >/dev/null 2>&1 &
UPDATES=$!
trap 'kill $UPDATES 2>/dev/null' EXIT
export MONO_IOMAP=all
RUN=(mono "$EXE")
[ -n "${DISPLAY:-}" ] || RUN=(xvfb-run -a "${RUN[@]}")
"${RUN[@]}" "$@"
