#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under Mono inside Xvfb,
# with the kernel32/Shell32 stand-in loaded (README.md).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/LANLALIO.Tests -c Release
bin=$PWD/src/bin/Release/net48
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
xvfb-run -a env LD_PRELOAD="$bin/libShell32.so" \
  mono "$runner" tests/LANLALIO.Tests/bin/Release/net48/LANLALIO.Tests.dll -noshadow
