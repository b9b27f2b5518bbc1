#!/usr/bin/env bash
# Builds the program and its tests, and runs the tests under Xvfb in Czech culture, from the test
# output folder (the program's folder for them), with a HOME of their own so that the settings they
# start from (~/.mono/registry) are not the user's; the labels they print arrive in the user's ~/PDF.
set -e
cd "$(dirname "$0")/.."
dotnet build tests/Sumar.Tests.vbproj
cp "$HOME"/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/* tests/bin/Debug/net48/
export LABELS="$HOME/PDF" LANG=cs_CZ.UTF-8 MONO_IOMAP=all
HOME=$(mktemp -d) xvfb-run -a mono tests/bin/Debug/net48/xunit.console.exe tests/bin/Debug/net48/Sumar.Tests.dll
