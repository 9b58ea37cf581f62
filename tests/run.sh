#!/usr/bin/env bash
# Builds both parts, the stand-ins and the tests (setup.sh installs Mono and Xvfb when missing),
# then runs the tests with Mono in Xvfb, with the WaterOneFlow stand-in as the HTTP proxy.
set -eu
cd "$(dirname "$0")/.."
bash setup.sh
export MONO_IOMAP=all
source stubs/WaterOneFlow/serve.sh
result=$(mktemp -d)/TestResult.xml
status=0
xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.16.3/tools/nunit3-console.exe" \
  tests/bin/Debug/Tests.dll --result="$result" || status=$?
passed=$(grep -o -m1 ' passed="[0-9]*"' "$result" | grep -o '[0-9]*' || echo 0)
failed=$(grep -o -m1 ' failed="[0-9]*"' "$result" | grep -o '[0-9]*' || echo 0)
echo "tests: $passed passed, $failed failed"
[ "$passed" -gt 0 ] && exit $status || exit 1
