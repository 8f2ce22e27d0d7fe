#!/usr/bin/env bash
# Builds the program, the inverter stand-in and the tests, starts the stand-in on a
# pseudo-terminal pair (stubs/inverters.sh), runs every test under Mono and a virtual display
# where there is none, then ends the stand-in. Ends with the line "N passed, F failed".
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
cd "$root"
dotnet build -nologo -v q tests/DORLALIN.Tests >/dev/null
dotnet build -nologo -v q stubs/InverterStub >/dev/null
stubs/inverters.sh start
trap 'stubs/inverters.sh stop' EXIT
runner=$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3" -name xunit.console.exe -path '*net472*' | head -1)
run=(mono "$runner" tests/DORLALIN.Tests/bin/Debug/DORLALIN.Tests.dll -noshadow -noappdomain "$@")
# A virtual display with a window manager, which activates the dialogs as a desktop does
[ -n "$DISPLAY" ] || run=(xvfb-run -a -s "-screen 0 1280x1024x24" sh -c 'openbox & exec "$@"' sh "${run[@]}")
set +e
LD_PRELOAD=$root/stubs/bin/ptyshim.so MONO_IOMAP=all "${run[@]}" 2>&1 | tee tests/last-run.log | grep -v '^\s*at '
summary=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*' tests/last-run.log | tail -1)
total=$(echo "$summary" | sed 's/Total: \([0-9]*\).*/\1/')
errors=$(echo "$summary" | sed 's/.*Errors: \([0-9]*\).*/\1/')
failed=$(echo "$summary" | sed 's/.*Failed: \([0-9]*\)/\1/')
[ -n "$total" ] || { echo "0 passed, 1 failed"; exit 1; }
echo "$((total - failed - errors)) passed, $((failed + errors)) failed"
[ "$((failed + errors))" = 0 ] && [ "$total" -gt 0 ]
