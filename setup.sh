#!/usr/bin/env bash
# Installs Mono, Xvfb and xauth from Debian when they are missing, then builds everything.
set -eu
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v xauth >/dev/null; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete xvfb xauth >/dev/null
fi
dotnet build WeatherDownloader.slnx -nologo -v q -clp:ErrorsOnly
