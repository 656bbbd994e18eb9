#!/usr/bin/env bash
# Builds every project of the root solution, then runs each part's xunit tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build PNRTools.slnx
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
status=0
for dll in */tests/bin/Debug/net48/*.Tests.dll; do
  MONO_IOMAP=all xvfb-run -a mono "$runner" "$dll" -noshadow -parallel none || status=1
done
exit $status
