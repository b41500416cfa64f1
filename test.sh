#!/bin/sh
# Builds every part and runs the tests under Mono and Xvfb; ends with "N passed, N failed".
set -e
cd "$(dirname "$0")"
dotnet build -nologo -v q -clp:ErrorsOnly 003_part/src
dotnet build -nologo -v q -clp:ErrorsOnly 002_torroTec/tests
out=002_torroTec/tests/bin/Debug/net48
sh stubs/layout.sh "$out"
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
log=$(mktemp)
status=0
PATH="/System32:$PATH" MONO_IOMAP=all xvfb-run -a mono "$runner" "$out/torroTec.Tests.dll" -noshadow > "$log" 2>&1 || status=$?
cat "$log"
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$log" | tail -n 1 |
    { read -r total errors failed skipped; echo "$((total - failed - skipped)) passed, $((failed + errors)) failed"; }
rm -f "$log"
exit $status
