#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono on a virtual display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build HpcMakerCm.Tests.vbproj -nologo -v q
# The runner sits beside the tests, so Application.StartupPath is the folder that holds the
# program and the files shipped with it, as at a real start.
cp "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/"* bin/Debug/net48/
runner=bin/Debug/net48/xunit.console.exe
export MONO_IOMAP=all HOME="${TEST_HOME:-$(mktemp -d)}"
log=$(mktemp)
set +e
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" bin/Debug/net48/HpcMakerCm.Tests.dll -noshadow -noappdomain 2>&1 | tee "$log"
set -e
# The runner's summary decides, and ends in the plain line "N passed, N failed": Mono may still
# throw from a form's finalizer as the process ends, after the summary, and set the exit code.
awk '/Total:/ { gsub(",", ""); for (i = 1; i <= NF; i++) { if ($i == "Total:") t = $(i+1); if ($i == "Failed:") f = $(i+1); if ($i == "Errors:") e = $(i+1) } }
     END { if (t == "") exit 1; printf "%d passed, %d failed\n", t - f - e, f + e; exit (t == 0 || f + e > 0) }' "$log"
