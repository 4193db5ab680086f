#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under Mono in a virtual X display.
# HOME, app data, temp folder and Mono's registry point into a fresh sandbox for each run.
set -e
cd "$(dirname "$0")/.."
dotnet build tests/AIAircraftEditor.Tests/AIAircraftEditor.Tests.vbproj -c Release -nologo -v q
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
box="$(mktemp -d)"
mkdir -p "$box/home/Desktop" "$box/config" "$box/data" "$box/tmp" "$box/registry"
export HOME="$box/home" XDG_CONFIG_HOME="$box/config" XDG_DATA_HOME="$box/data" TMPDIR="$box/tmp" \
       MONO_REGISTRY_PATH="$box/registry" MONO_IOMAP=all
# The runner is run from a copy beside the program, so Application.StartupPath is the program's folder (as in a real start).
bin=tests/AIAircraftEditor.Tests/bin/Release/net48
cp "$(dirname "$runner")"/xunit.console.exe* "$(dirname "$runner")"/xunit.runner.*.dll "$bin/"
xvfb-run -a mono "$bin/xunit.console.exe" "$bin/AIAircraftEditor.Tests.exe" -noappdomain -parallel none "$@"
