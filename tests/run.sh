#!/usr/bin/env bash
# Builds every part, the stand-ins and the tests, starts the stand-in store server, then runs the
# tests under Mono in a virtual display, and stops the server again.
set -euo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build POSPDA.slnx -nologo -v quiet
(cd stubs/PDAWatcher/bin/Debug && exec mono PDAWatcher.exe > /tmp/pdawatcher.log 2>&1) &
server=$!
trap 'kill $server 2>/dev/null || true' EXIT
for i in $(seq 1 50); do (exec 3<>/dev/tcp/localhost/26000) 2>/dev/null && break; sleep 0.2; done
xvfb-run -a mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
  tests/bin/Debug/POSPDA.Tests.dll -noshadow -parallel none
