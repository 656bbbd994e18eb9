#!/usr/bin/env bash
# Builds every project of the root solution, then runs each part's xunit tests under Mono and Xvfb.
# The runner is copied beside each test assembly, so that Application.StartupPath is that folder
# and the program finds the files it ships there.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build PNRTools.slnx
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48"
status=0
for dll in */tests/bin/Debug/net48/*.Tests.dll; do
  cp -n "$runner"/* "$(dirname "$dll")"/
  MONO_IOMAP=all xvfb-run -a mono "$(dirname "$dll")/xunit.console.exe" "$dll" -noshadow -parallel none || status=1
done
exit $status
