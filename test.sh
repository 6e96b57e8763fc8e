#!/usr/bin/env bash
# Builds every project and runs the three test assemblies under Mono on the X display in $DISPLAY.
set -u
cd "$(dirname "$0")"
dotnet build TicTacToe.slnx -v q -nologo || { echo "0 passed, 1 failed"; exit 1; }
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
timeout 900 mono "$runner" \
  tests/AppTests/bin/Debug/net48/AppTests.dll \
  tests/TwoPlayerTests/bin/Debug/net48/TwoPlayerTests.dll \
  tests/SmallBasicTests/bin/Debug/net48/SmallBasicTests.dll \
  -parallel none 2>&1 | tee /tmp/xunit-output.txt
status=${PIPESTATUS[0]}
awk '/^ +[A-Za-z]+Tests +Total:/ { gsub(",", ""); total += $3; errors += $5; failed += $7; skipped += $9 }
     END { printf "%d passed, %d failed, %d skipped\n", total - errors - failed - skipped, errors + failed, skipped }' /tmp/xunit-output.txt
exit "$status"
