#!/usr/bin/env bash
# Builds every part and runs every test project under Mono, on an X display (Xvfb where none).
set -u
cd "$(dirname "$0")"
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a "$0" "$@"; fi
dotnet build All.slnx || exit 1
runner=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
status=0
for dll in tests/*/bin/Debug/net48/*.Tests.dll; do
  timeout 600 mono "$runner" "$dll" -parallel none || status=1
done
exit $status
