#!/usr/bin/env bash
# Builds every part, the stand-ins and the tests, then runs the tests under Mono in a virtual display.
set -euo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build POSPDA.slnx -nologo -v quiet
xvfb-run -a mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
  tests/bin/Debug/POSPDA.Tests.dll -noshadow -parallel none
