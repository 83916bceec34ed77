#!/bin/bash
# Builds the program and its tests, then runs the tests under Mono (inside Xvfb when there is no display).
set -e -o pipefail
cd "$(dirname "$0")/VisRateNET.Tests"
dotnet build -nologo -v q -c Debug
RUNNER="$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48" -name xunit.console.exe | head -1)"
export XDG_CONFIG_HOME="$(mktemp -d)"
cd bin/Debug/net48
if [ -z "$DISPLAY" ]; then XVFB=(xvfb-run -a -s "-screen 0 1280x1024x24"); fi
"${XVFB[@]}" mono "$RUNNER" VisRateNET.Tests.dll -noshadow -parallel none "$@" | tee "$XDG_CONFIG_HOME/tests.log"
# The plain closing line: "N passed, N failed".
awk '/Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+/ { gsub(",", ""); t=$3; e=$5; f=$7; s=$9 }
     END { print "tests: " t-e-f-s " passed, " e+f " failed, " s " skipped"; exit (e+f>0 || t=="") }' "$XDG_CONFIG_HOME/tests.log"
