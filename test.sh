#!/bin/bash
# Builds everything and runs all tests under Xvfb, in a home folder of their own (the trial's
# registry entries and date file, which a first start creates, stay out of the user's home).
cd "$(dirname "$0")"
bash build.sh || exit 1
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48"
export HOME=$(mktemp -d) PATH="$PWD/stubs:$PATH"
mkdir -p "$HOME/.local"
# The tests start from the program folder as shipped.
(cd 001_bemess/tests/bin/Debug && rm -f setting.col default.txt jobfile screenxy dxf1 means.tmp stubs.log && cp ../../../src/pfade.dat .)
status=0 passed=0 failed=0
for tests in 001_bemess/tests/bin/Debug/BemessTests.dll 002_mv10shell/tests/bin/Debug/ShellTests.dll; do
    # The runner is copied beside the tests and keeps to its own AppDomain, so that the program
    # folder (AppDomain's BaseDirectory) is the tests' folder, ending with a separator.
    cp "$runner"/* "$(dirname "$tests")"
    xvfb-run -a -s "-screen 0 1280x1024x24" mono "$(dirname "$tests")/xunit.console.exe" "$tests" -noappdomain -parallel none | tee /tmp/xunit.out
    [ "${PIPESTATUS[0]}" = 0 ] || status=1
    line=$(grep -E "Total: [0-9]+" /tmp/xunit.out | tail -1)
    total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<< "$line"); fail=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<< "$line")
    errors=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<< "$line")
    [ -n "$total" ] || { status=1; continue; }
    passed=$((passed + total - fail)); failed=$((failed + fail + errors))
done
echo "$passed passed, $failed failed"
exit $status
