#!/usr/bin/env bash
# Builds if needed and starts the program. Data goes to $APPDATA/FAHSDATA (default ~/.valriro).
set -e
cd "$(dirname "$0")/.."
bash scripts/setup.sh
. scripts/display.sh
. scripts/printer.sh
dotnet build src/VALRIRO.vbproj -v q -nologo
export APPDATA="${APPDATA:-$HOME/.valriro}"
mkdir -p "$APPDATA"
cd src/bin/Debug/net48
exec mono VALRIRO.exe "$@"
