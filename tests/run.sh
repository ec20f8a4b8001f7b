#!/bin/bash
# Builds the program, the stand-ins and the tests, runs the tests under Mono and Xvfb,
# and ends with one line "N passed, N failed".
set -o pipefail
cd "$(dirname "$0")/.."
dotnet build tests/TalveVo.Tests/TalveVo.Tests.vbproj -nologo -v q -clp:ErrorsOnly || exit 1
packages=$(dotnet nuget locals global-packages -l | sed -E 's/^global-packages: *//; s#/*$##')
runner=$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
tests=tests/TalveVo.Tests/bin/Debug/net48/TalveVo.Tests.dll
out=$(mktemp)
# libgdiplus can abort the whole process while fonts are finalized (a native double free in
# fontconfig), and Mono's crash reporter may then hang: such a run is stopped at once and the
# tests are run again, at most three times in all.
for attempt in 1 2 3; do
    MONO_IOMAP=all MONO_CRASH_NOFILE=1 xvfb-run -a timeout -s KILL 900 mono "$runner" "$tests" -nologo -noshadow -parallel none >"$out" 2>&1 &
    run=$!
    while kill -0 $run 2>/dev/null; do
        if grep -q "Native Crash Reporting" "$out"; then
            sleep 5
            pkill -KILL -f "^mono .*xunit.console.exe $tests"
        fi
        sleep 1
    done
    wait $run
    cat "$out"
    grep -qE "Total: [0-9]+" "$out" && break
    echo "The test process ended without its summary; running the tests again."
done
line=$(grep -E "Total: [0-9]+" "$out" | tail -1)
rm -f "$out"
if [ -z "$line" ]; then echo "0 passed, 1 failed"; exit 1; fi
total=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/')
failed=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
errors=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
skipped=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
echo "$((total - failed - skipped)) passed, $((failed + errors)) failed"
[ "$failed" -eq 0 ] && [ "$errors" -eq 0 ]
