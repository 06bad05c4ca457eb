#!/usr/bin/env bash
# Builds GarlaRen, the host stand-in and the tests, runs every test on a fresh test database under
# Mono (and Xvfb when no display is set), prints "N passed, N failed" and fails when a test fails.
set -euo pipefail
cd "$(dirname "$0")/.."
mkdir -p build
bash scripts/setup.sh
su postgres -c "dropdb --if-exists garlaren_test" && bash scripts/setup.sh
dotnet build tests/GarlaRen.Tests/GarlaRen.Tests.vbproj -nologo -v q -c Release
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
run=(mono "$runner" tests/GarlaRen.Tests/bin/Release/net48/GarlaRen.Tests.dll -parallel none -noshadow)
if [ -z "${DISPLAY:-}" ]; then run=(xvfb-run -a "${run[@]}"); fi
set +e
timeout 1200 "${run[@]}" 2>&1 | tee build/tests.log
rc=${PIPESTATUS[0]}
set -e
summary=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' build/tests.log | tail -n 1)
read -r total errors failed skipped <<<"$(echo "$summary" | tr -dc '0-9 ' | tr -s ' ')"
echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed, ${skipped:-0} skipped"
[ "$rc" = 0 ] && [ -n "$summary" ] && [ "$((errors + failed))" = 0 ]
