# Sourced by start.sh and tests/run.sh: starts the WaterOneFlow stand-in on WATERONEFLOW_PORT (18089),
# stops it when the caller exits, and points http_proxy at it.
port=${WATERONEFLOW_PORT:-18089}
mono "$(dirname "${BASH_SOURCE[0]}")/bin/Debug/WaterOneFlow.exe" "$port" >/dev/null &
server=$!
trap 'kill $server 2>/dev/null' EXIT
for _ in $(seq 50); do (echo >/dev/tcp/127.0.0.1/"$port") 2>/dev/null && break; sleep 0.2; done
export http_proxy=http://127.0.0.1:$port
