#!/usr/bin/env bash
# Builds both parts and the tests, then runs the tests under Mono and Xvfb.
set -eo pipefail
cd "$(dirname "$0")"
dotnet build 002_WpfForms/src/WpfForms.vbproj
for project in tests/*/*.vbproj; do dotnet build "$project"; done
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
MONO_IOMAP=all xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" tests/*/bin/Debug/net48/*.Tests.dll
