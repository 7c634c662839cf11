#!/usr/bin/env bash
# Builds the program and its tests, and runs the tests under Mono and Xvfb against the database that
# start-db.sh started.
set -e
cd "$(dirname "$0")"
dotnet build tests/DBollybox.Tests.vbproj
xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net452/xunit.console.exe" \
    tests/bin/Debug/net48/DBollybox.Tests.dll -parallel none
