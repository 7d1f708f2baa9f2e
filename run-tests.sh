#!/usr/bin/env bash
# Builds the program and its tests and runs the tests under Mono on a virtual display.
# On a clean Debian machine with the .NET SDK it first installs Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
export DEBIAN_FRONTEND=noninteractive
apt-get update -qq
apt-get install -y -qq mono-devel xvfb xauth >/dev/null
dotnet build tests/prj200320.Tests.vbproj
runner="$(dotnet msbuild tests/prj200320.Tests.vbproj -getProperty:NuGetPackageRoot)/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
out=$(mktemp)
set +e
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" tests/bin/Debug/net48/prj200320.Tests.dll | tee "$out"
status=${PIPESTATUS[0]}
set -e
# The summary again as "N passed, N failed".
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$out" |
  while read -r total errors failed skipped; do
    echo "$((total - failed - skipped)) passed, $((failed + errors)) failed, $skipped skipped"
  done
rm -f "$out"
exit "$status"
