#!/usr/bin/env bash
# Builds if needed and starts the program under Mono on the user's display ($DISPLAY).
set -euo pipefail
cd "$(dirname "$0")"
exe=001_PerformanceReview/src/bin/Release/net48/PerformanceReview.exe
[ -f "$exe" ] || dotnet build PerformanceReview.sln -c Release -nologo -v q
export MONO_IOMAP=all
cd "$(dirname "$exe")"
exec mono PerformanceReview.exe "$@"
