#!/usr/bin/env bash
# Builds the whole solution and runs the tests under Mono and Xvfb. Prints "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")"
out=LorraVik/tests/LorraVik.Tests/bin/Release/net48
rm -f "$out/config/persist.xml"   # the tests change it: each run starts from the shipped one
dotnet build LorraVik.sln -c Release -nologo -v:q -clp:ErrorsOnly || exit 1
# The runner is copied beside the tests, so that Application.StartupPath is the folder that holds
# the program's config and themes, as it is for LorraVik.exe.
cp "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/* "$out/"
export MONO_IOMAP=all
export XDG_DATA_HOME=$(mktemp -d)
(cd "$out" && xvfb-run -a -s '-screen 0 1280x1024x24' mono xunit.console.exe LorraVik.Tests.dll -parallel none -noappdomain -nologo -xml results.xml)
rc=$?
if [ -f "$out/results.xml" ]; then
  p=$(grep -o 'passed="[0-9]*"' "$out/results.xml" | head -1 | tr -dc 0-9)
  f=$(grep -o 'failed="[0-9]*"' "$out/results.xml" | head -1 | tr -dc 0-9)
  s=$(grep -o 'skipped="[0-9]*"' "$out/results.xml" | head -1 | tr -dc 0-9)
  echo "${p:-0} passed, ${f:-0} failed, ${s:-0} skipped"
fi
exit $rc
