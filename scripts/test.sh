#!/usr/bin/env bash
# Installs what is missing, builds, and runs all tests.
set -e
cd "$(dirname "$0")/.."
bash scripts/setup.sh
. scripts/display.sh
. scripts/printer.sh
dotnet test tests/VALRIRO.Tests/VALRIRO.Tests.vbproj
