#!/usr/bin/env bash
# Builds the whole solution and runs every test under Mono (a virtual display for the forms).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build TimeAttendance.sln -nologo -v q
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
export MONO_IOMAP=all
rm -f tests/bin/Debug/TimeAttendance.db
set +e
timeout 1500 xvfb-run -a mono "$runner" tests/bin/Debug/Tests.dll -noshadow -parallel none | tee /tmp/ta-tests.log
rc=${PIPESTATUS[0]}
set -e
awk '/Tests  Total:/ { gsub(",", ""); t=$3; f=$7; e=$5; s=$9; printf "Tests: %d passed, %d failed, %d skipped\n", t-f-e-s, f+e, s }' /tmp/ta-tests.log
exit $rc
