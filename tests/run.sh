#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, then runs the tests under Xvfb with the
# stand-ins started by stubs/start.sh on a fresh database.
set -e
cd "$(dirname "$0")/.."
dotnet build -v q tests/Tests.vbproj
dotnet build -v q stubs/SqlServer/SqlServer.vbproj
export HOUSE_STATE=$(mktemp -d)
xvfb-run -a -s "-screen 0 1280x1024x24" bash stubs/start.sh \
  mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe tests/bin/Debug/net48/Tests.dll -noshadow -parallel none "$@"
