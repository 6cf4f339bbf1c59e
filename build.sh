#!/usr/bin/env bash
# Builds the whole suite (Suite.sln) and runs its tests under Xvfb and Mono.
# Usage: bash build.sh
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build Suite.sln -nologo -v quiet
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: *//')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
xvfb-run -a mono "$runner" tests/bin/Debug/Tests.dll -noshadow
