#!/usr/bin/env bash
# Builds every part and runs all tests with xunit's console runner under Mono, under Xvfb where
# there is no display.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build DownloadX.slnx
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
display=()
[ -n "${DISPLAY:-}" ] || display=(xvfb-run -a)
"${display[@]}" mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/*/bin/Debug/net48/*.Tests.dll -parallel none
