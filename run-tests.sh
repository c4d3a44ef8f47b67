#!/usr/bin/env bash
# Builds the solution and runs every test, C# and Visual Basic, with xunit's console runner under
# Mono in Xvfb, one test at a time: they share the working folder and the camera stand-in's
# Authorized. MONO_IOMAP=all maps the demos' D:\ paths into the tests' working folder.
# Ends with a line of its own: "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")"
dotnet build CmCapture.slnx -nologo -v q || exit 1
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
out=$(mktemp)
MONO_IOMAP=all xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  tests/CmCaptureTests/bin/Debug/net48/CmCaptureTests.dll tests/OCXDemoTests/bin/Debug/net48/OCXDemoTests.dll \
  -parallel none -appdomains denied 2>&1 | tee "$out"
status=${PIPESTATUS[0]}
awk '/Total:/ && !/GRAND/ { gsub(",", ""); for (i = 1; i < NF; i++) n[$i] += $(i + 1) }
  END { printf "%d passed, %d failed\n", n["Total:"] - n["Errors:"] - n["Failed:"] - n["Skipped:"], n["Failed:"] + n["Errors:"] }' "$out"
rm -f "$out"
exit "$status"
