#!/usr/bin/env bash
# Builds every part and runs the tests under mono and a display, against the SQL Server stand-in.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build LicenceTools.slnx -nologo -v q
export MONO_IOMAP=all
datos=$(mktemp -d)
dotnet stubs/SqlServer/bin/Debug/SqlServerStub.dll --data "$datos" --schema sql &
tds=$!
trap 'kill $tds 2>/dev/null; rm -rf "$datos"' EXIT
for i in $(seq 1 50); do (echo > /dev/tcp/127.0.0.1/1433) 2>/dev/null && break; sleep 0.2; done
xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Debug/LicenceTools.Tests.dll -parallel none
