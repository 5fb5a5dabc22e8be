#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono on a virtual display, with a
# home and temp folder of their own.
set -euo pipefail
cd "$(dirname "$0")/TIPSYCBM.Tests"
dotnet build -v q -nologo
out=bin/Debug/net48
cp -r "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/." "$out/"
scratch=$(mktemp -d)
trap 'rm -rf "$scratch"' EXIT
mkdir "$scratch/home" "$scratch/tmp"
HOME="$scratch/home" TMPDIR="$scratch/tmp" xvfb-run -a mono "$out/xunit.console.exe" "$out/TIPSY-CBM.Tests.dll" -noappdomain "$@"
