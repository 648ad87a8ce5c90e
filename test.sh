#!/usr/bin/env bash
# Builds every project of the solution and runs all tests under Mono in a virtual X display.
set -euo pipefail
cd "$(dirname "$0")"
export LANG=de_DE.UTF-8
dotnet build Terminplaner.slnx -nologo -v quiet
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
mkdir -p TestResults
status=0
xvfb-run -a mono "$runner" tests/*Tests/bin/Debug/*Tests.dll -parallel none -noshadow -xml TestResults/ergebnis.xml || status=$?
grep -o '<assembly [^>]*' TestResults/ergebnis.xml |
  awk -F'"' '{ for (i = 1; i < NF; i += 2) { if ($i ~ / passed=$/) p += $(i + 1); if ($i ~ / failed=$/) f += $(i + 1) } }
             END { printf "%d passed, %d failed\n", p, f }'
exit $status
