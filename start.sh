#!/usr/bin/env bash
# Starts the command as ArcMap does: stubs/ArcMap loads the layers (the sample stations by default),
# creates the command and presses it. The WaterOneFlow stand-in answers the web services through
# http_proxy; the empty geodatabase is copied into the working folder when none is there.
# Usage: bash start.sh [layer.csv ...]
set -eu
top=$(cd "$(dirname "$0")" && pwd)
[ -f "$top/stubs/ArcMap/bin/Debug/ArcMap.exe" ] || bash "$top/setup.sh"
[ -f weather_downloader.mdb ] || cp "$top/stubs/weather_downloader.mdb" weather_downloader.mdb
source "$top/stubs/WaterOneFlow/serve.sh"
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then
  mono "$top/stubs/ArcMap/bin/Debug/ArcMap.exe" "$@"
else
  xvfb-run -a mono "$top/stubs/ArcMap/bin/Debug/ArcMap.exe" "$@"
fi
