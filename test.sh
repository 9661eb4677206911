#!/usr/bin/env bash
# Builds the solution and runs the xunit tests under Mono on a private Xvfb display.
# Ends with the line "N passed, N failed" taken from the runner's totals.
set -uo pipefail
cd "$(dirname "$0")"
# ARTIFACTS=/some/dir builds into that folder instead of bin/ and obj/ (for builds side by side).
if [ -n "${ARTIFACTS:-}" ]; then
  dotnet build PerformanceReview.sln -c Release -nologo -v q -p:ArtifactsPath="$ARTIFACTS" || exit 1
  dll="$ARTIFACTS/bin/PerformanceReview.Tests/release/PerformanceReview.Tests.dll"
else
  dotnet build PerformanceReview.sln -c Release -nologo -v q || exit 1
  dll=tests/bin/Release/net48/PerformanceReview.Tests.dll
fi
pkgs=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$pkgs/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
export MONO_IOMAP=all
dfile=$(mktemp)
# the tests' data folders and exported files go to a temporary folder removed at the end
export TMPDIR=$(mktemp -d)
Xvfb -displayfd 3 -screen 0 1280x1024x24 3>"$dfile" >/dev/null 2>&1 &
xvfb=$!
trap 'kill $xvfb 2>/dev/null; rm -rf "$dfile" "$TMPDIR"' EXIT
for i in $(seq 50); do [ -s "$dfile" ] && break; sleep 0.1; done
export DISPLAY=:$(head -1 "$dfile")
log=$(mktemp)
timeout 900 mono "$runner" "$dll" -noshadow -noappdomain -parallel none "$@" 2>&1 | tee "$log"
rc=${PIPESTATUS[0]}
total=$(grep -E '^=== TEST EXECUTION SUMMARY ===' -A 20 "$log" | grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' | tail -1)
rm -f "$log"
if [ -z "$total" ]; then echo "0 passed, 1 failed"; exit 1; fi
t=$(echo "$total" | sed -E 's/Total: ([0-9]+).*/\1/')
e=$(echo "$total" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
f=$(echo "$total" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
s=$(echo "$total" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
echo "$((t - f - s)) passed, $((f + e)) failed, $s skipped"
exit $rc
