#!/usr/bin/env bash
# Builds if needed and starts the program under Mono on the user's display ($DISPLAY).
set -euo pipefail
cd "$(dirname "$0")"
# ARTIFACTS=/some/dir uses a build in that folder (as test.sh does) instead of bin/ and obj/.
if [ -n "${ARTIFACTS:-}" ]; then
  exe="$ARTIFACTS/bin/PerformanceReview/release/PerformanceReview.exe"; art=(-p:ArtifactsPath="$ARTIFACTS")
else
  exe=PerformanceReview/bin/Release/net48/PerformanceReview.exe; art=()
fi
[ -f "$exe" ] || dotnet build PerformanceReview.sln -c Release -nologo -v q "${art[@]}"
export MONO_IOMAP=all
cd "$(dirname "$exe")"
exec mono PerformanceReview.exe "$@"
