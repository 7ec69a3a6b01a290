#!/usr/bin/env bash
# Installs what is missing, builds, and runs all tests.
set -e
cd "$(dirname "$0")/.."
bash scripts/setup.sh
. scripts/display.sh
. scripts/printer.sh
dotnet build tests/VALRIRO.Tests/VALRIRO.Tests.vbproj
# The tests run with a home of their own, holding the Desktop folder that Mono's file dialogs open
# first and none of the dialog settings that Mono keeps from earlier runs.
home=$(mktemp -d)
mkdir -p "$home/Desktop"
HOME="$home" dotnet test --no-build tests/VALRIRO.Tests/VALRIRO.Tests.vbproj
