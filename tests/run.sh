#!/usr/bin/env bash
# Builds the program, the ping stand-in and the tests, then runs every test under Mono on an X
# display (a new Xvfb when none is set), with a throwaway HOME so that the tests' settings stay
# out of the user's registry. The FTP test starts Debian's pyftpdlib on 127.0.0.1 port 21.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build stubs/PingStandIn/PingStandIn.vbproj
dotnet build tests/AccessLogs.Tests/AccessLogs.Tests.vbproj
packages="$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')"
run=(mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/AccessLogs.Tests/bin/Debug/net48/AccessLogs.Tests.dll)
export HOME="$(mktemp -d)" MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then "${run[@]}"; else xvfb-run -a -s "-screen 0 1280x1024x24" "${run[@]}"; fi
