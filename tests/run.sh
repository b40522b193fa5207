#!/bin/bash
# Runs the test suite under Mono and Xvfb; the last line is "N passed, N failed".
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
# The Firebird and PostgreSQL servers of the business-system tests (started unless they run).
bash tests/servers.sh start || echo "tests/servers.sh start failed"
WORK=$(mktemp -d)
export XDG_DATA_HOME=$WORK/data XDG_CONFIG_HOME=$WORK/config
RUNNER=$(ls -d ~/.nuget/packages/nunit.consolerunner/*/tools/nunit3-console.exe | tail -1)
xvfb-run -a mono --debug "$RUNNER" tests/bin/Debug/net48/FendeVik.Tests.dll --inprocess --work="$WORK" --noheader > "$WORK/out.txt" 2>&1
status=$?
cat "$WORK/out.txt"
line=$(grep -m1 "Test Count:" "$WORK/out.txt")
passed=$(echo "$line" | sed -n 's/.*Passed: \([0-9]*\).*/\1/p')
failed=$(echo "$line" | sed -n 's/.*Failed: \([0-9]*\).*/\1/p')
echo "${passed:-0} passed, ${failed:-1} failed"
[ "$status" = 0 ] && [ "${failed:-1}" = 0 ] && [ "${passed:-0}" -gt 0 ]
