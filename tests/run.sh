#!/usr/bin/env bash
# Builds the program, the SQL Server stand-in and the tests, then runs the tests under Mono.
# The stand-in serves a fresh data folder (RK2_SQL_DATA) on port 1433; without a display the tests
# run under Xvfb. The tests use the program's own settings folder /Fenvibex/Rk2AutoBackup/ini.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build stubs/SqlServerStub/SqlServerStub.vbproj -nologo -v q
dotnet build tests/Rk2AutoBackup.Tests/Rk2AutoBackup.Tests.vbproj -nologo -v q
export MONO_IOMAP=all RK2_SQL_DATA="$(mktemp -d)"
mono stubs/SqlServerStub/bin/Debug/net48/SqlServerStub.exe "$RK2_SQL_DATA" &
stub=$!
trap 'kill $stub; rm -rf "$RK2_SQL_DATA"' EXIT
for _ in $(seq 50); do (echo > /dev/tcp/127.0.0.1/1433) 2>/dev/null && break; sleep 0.2; done
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
tests=(mono "$runner" tests/Rk2AutoBackup.Tests/bin/Debug/net48/Rk2AutoBackup.Tests.dll -parallel none)
if [ -n "${DISPLAY:-}" ]; then "${tests[@]}"; else xvfb-run -a -s "-screen 0 1400x900x24" "${tests[@]}"; fi
