#!/usr/bin/env bash
# Builds both programs, the stand-ins and the tests, starts the site stand-in, and runs the tests
# under Xvfb with stubs/ on PATH (explorer.exe) and the site stand-in as the HTTP proxy.
set -eu
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -nologo -v q
source stubs/env.sh
cd tests/bin/Debug/net48
xvfb-run -a -s "-screen 0 1024x768x24" mono xunit.console.exe Tests.dll -noappdomain -parallel none "$@"
