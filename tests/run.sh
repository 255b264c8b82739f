#!/usr/bin/env bash
# Builds AutoExtract with its tests and runs them inside the program, under Xvfb with openbox.
set -e
cd "$(dirname "$0")/.."
dotnet build tests/AutoExtract.Tests.vbproj -o out/tests
cd out/tests
export HOME=$(mktemp -d) MONO_IOMAP=all FONTCONFIG_FILE=$PWD/fonts.conf
mkdir -p "$HOME/Desktop"
xvfb-run -a -s "-screen 0 1024x768x24" sh -c 'openbox & sleep 1; mono AutoExtract.Tests.exe'
