#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests with the xunit console runner under Mono,
# on an Xvfb display where none is set. Ends with "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/IxroNix.Tests/IxroNix.Tests.vbproj -c Release -nologo -v q || exit 1
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: *//')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
cd tests/IxroNix.Tests/bin/Release
log=$(mktemp)
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then
  mono "$runner" IxroNix.Tests.dll -parallel none -noshadow -nologo "$@" | tee "$log"
else
  xvfb-run -a -s "-screen 0 1600x1000x24" mono "$runner" IxroNix.Tests.dll -parallel none -noshadow -nologo "$@" | tee "$log"
fi
rc=${PIPESTATUS[0]}
total=$(grep -oP 'Total: \K[0-9]+' "$log" | tail -1)
failed=$(grep -oP 'Failed: \K[0-9]+' "$log" | tail -1)
errors=$(grep -oP 'Errors: \K[0-9]+' "$log" | tail -1)
skipped=$(grep -oP 'Skipped: \K[0-9]+' "$log" | tail -1)
if [ -n "$total" ]; then
  echo "$((total - failed - skipped)) passed, $((failed + errors)) failed, $skipped skipped"
else
  echo "0 passed, 1 failed"; rc=1
fi
exit $rc
