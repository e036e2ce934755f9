#!/usr/bin/env bash
# Builds MT0591 and its tests, makes the test database (mate_test) and runs the tests under Xvfb.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
"$root/stubs/pgsetup.sh" mate_test
dotnet build "$root/tests/MT0591.Tests.vbproj" -nologo -v q
cd "$root/tests/bin/Debug/net48"
out=$(mktemp)
rc=0
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" mono xunit.console.exe MT0591.Tests.dll -noappdomain | tee "$out" || rc=$?
sed -nE 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+).*/\1 \2 \3/p' "$out" | tail -1 |
  while read -r total errors failed; do echo "$((total - errors - failed)) passed, $((errors + failed)) failed"; done
rm -f "$out"
exit $rc
