#!/usr/bin/env bash
# Builds the whole suite (Suite.sln) and runs its tests under Xvfb and Mono, with the SQL Server
# stand-in (stubs/SqlServer) started on SQLSERVER_PORT (default 14330) for the tests that need it.
# Usage: bash build.sh
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
export SQLSERVER_PORT=${SQLSERVER_PORT:-14330}
dotnet build Suite.sln -nologo -v quiet
data=$(mktemp -d)
trap 'bash stubs/SqlServer/server.sh stop "$data/sql"; rm -rf "$data"' EXIT
bash stubs/SqlServer/server.sh start "$SQLSERVER_PORT" "$data/sql"
sh database/create.sh "$SQLSERVER_PORT"
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: *//')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
xvfb-run -a mono "$runner" tests/bin/Debug/Tests.dll -noshadow
