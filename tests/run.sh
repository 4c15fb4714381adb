#!/usr/bin/env bash
# Builds the program and its tests, runs the tests under Xvfb, one at a time, and ends with
# "N passed, N failed"; exits 1 when a test fails or the run breaks off.
set -uo pipefail
cd "$(dirname "$0")"
dotnet build -nologo -v q || exit 1
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
out=$(xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" bin/Debug/net48/BookMarkSeiri.Tests.dll -parallel none 2>&1)
printf '%s\n' "$out"
summary=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' <<<"$out" | tail -n 1)
if [ -z "$summary" ]; then
  echo "0 passed, 1 failed"
  exit 1
fi
read -r total errors failed skipped <<<"$(tr -dc '0-9 ' <<<"$summary" | xargs)"
echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed"
[ "$((errors + failed))" -eq 0 ]
