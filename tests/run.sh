#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono (in Xvfb when there is no display),
# with the settings and stand-ins of stubs/env.sh.
set -u
cd "$(dirname "$0")/.." && top=$(pwd)
dotnet build tests/GalroFen.Tests.vbproj -c Release -nologo -v q || exit 1
# Each run starts from empty data folders.
export SystemDrive=$(mktemp -d)/C XDG_DATA_HOME=$(mktemp -d) XDG_CONFIG_HOME=$(mktemp -d)
. stubs/env.sh
. stubs/services.sh
cd tests/bin/Release/net48
# The runner is started from the program's folder, so that Application.StartupPath is that folder.
cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.{console.exe,console.exe.config,runner.*.dll} .
# The whole run is bounded, so that a hang cannot hold CI (see tests/xunit.sh).
on_display bash "$top/tests/xunit.sh" "$@"
