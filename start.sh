#!/usr/bin/env bash
# Starts the map download tool with what it needs from stubs/: the site stand-in as its HTTP proxy
# and explorer.exe on PATH. It needs a display; without one: xvfb-run -a bash start.sh
set -eu
cd "$(dirname "$0")"
source stubs/env.sh
cd 001_20/src/bin/Debug/net48
mono 20.exe
