#!/usr/bin/env bash
# Builds both parts, the stand-ins and the tests, then runs the tests with Mono in Xvfb.
# Installs Mono and Xvfb from Debian when they are missing.
set -eu
cd "$(dirname "$0")/.."
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v xauth >/dev/null; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete xvfb xauth >/dev/null
fi
dotnet build WeatherDownloader.slnx -nologo -v q -clp:ErrorsOnly
export MONO_IOMAP=all
# The WaterOneFlow stand-in answers every web service call as the HTTP proxy.
port=${WATERONEFLOW_PORT:-18089}
mono stubs/WaterOneFlow/bin/Debug/WaterOneFlow.exe "$port" >/dev/null &
server=$!
trap 'kill $server 2>/dev/null' EXIT
for _ in $(seq 50); do (echo >/dev/tcp/127.0.0.1/"$port") 2>/dev/null && break; sleep 0.2; done
export http_proxy=http://127.0.0.1:$port
result=$(mktemp -d)/TestResult.xml
status=0
xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.16.3/tools/nunit3-console.exe" \
  tests/bin/Debug/Tests.dll --result="$result" || status=$?
passed=$(grep -o -m1 ' passed="[0-9]*"' "$result" | grep -o '[0-9]*' || echo 0)
failed=$(grep -o -m1 ' failed="[0-9]*"' "$result" | grep -o '[0-9]*' || echo 0)
echo "tests: $passed passed, $failed failed"
[ "$passed" -gt 0 ] && exit $status || exit 1
