#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono on a virtual display, with a
# home, temp folder and registry of their own.
set -euo pipefail
cd "$(dirname "$0")/TIPSYCBM.Tests"
dotnet build -v q -nologo
out=bin/Debug/net48
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
cp -r "$packages/xunit.runner.console/2.9.3/tools/net48/." "$out/"
scratch=$(mktemp -d)
trap 'rm -rf "$scratch"' EXIT
mkdir "$scratch/home" "$scratch/tmp"
set +e
HOME="$scratch/home" TMPDIR="$scratch/tmp" MONO_REGISTRY_PATH="$scratch/registry" xvfb-run -a mono "$out/xunit.console.exe" "$out/TIPSY-CBM.Tests.dll" -noappdomain "$@" | tee "$scratch/out"
rc=${PIPESTATUS[0]}
# The closing line in the plain form: N passed, N failed, N skipped.
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$scratch/out" |
  while read -r total errors failed skipped; do
    echo "xunit: $((total - errors - failed - skipped)) passed, $((errors + failed)) failed, $skipped skipped"
  done
exit "$rc"
