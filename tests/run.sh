#!/bin/bash
# Builds the program, its stand-ins and the tests, then runs the tests under Mono inside Xvfb,
# one collection at a time. Prints "N passed, N failed"; fails when a test fails or none ran.
# Needs root for the hosts entries and the FTP servers on port 21 (see scripts/servers.sh).
here=$(cd "$(dirname "$0")/.." && pwd)
. "$here/scripts/servers.sh"
add_hosts
dotnet build "$here/tests/FtpSamples.Tests.vbproj" -nologo -v q -clp:ErrorsOnly || exit 1
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net452/xunit.console.exe)
cd "$here/tests/bin/Debug"
log=$(mktemp)
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1024x768x24" \
    mono "$runner" FtpSamples.Tests.dll -parallel none -noshadow -noappdomain "$@" | tee "$log"
summary=$(grep -E "^=== TEST EXECUTION SUMMARY ===" -A3 "$log" | grep -oE "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+")
[ -n "$summary" ] || { echo "no test summary"; echo "0 passed, 1 failed"; exit 1; }
total=$(echo "$summary" | sed -E 's/Total: ([0-9]+).*/\1/'); failed=$(echo "$summary" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
errors=$(echo "$summary" | sed -E 's/.*Errors: ([0-9]+).*/\1/'); skipped=$(echo "$summary" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
echo "$((total - failed - skipped)) passed, $((failed + errors)) failed, $skipped skipped"
[ "$total" -gt 0 ] && [ "$failed" -eq 0 ] && [ "$errors" -eq 0 ]
