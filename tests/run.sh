#!/usr/bin/env bash
# Builds the program and its tests, puts the shipped data where the program reads it, and runs the tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
mkdir -p /usr/share/FIDESC4/data && cp -r src/data/. /usr/share/FIDESC4/data/
dotnet build tests/Fidesc4.Tests.vbproj -v q -nologo
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
MONO_IOMAP=all xvfb-run -a mono "$runner" tests/bin/Debug/net48/Fidesc4.Tests.dll -noappdomain -parallel none
