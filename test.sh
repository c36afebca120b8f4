#!/usr/bin/env bash
# Builds every project in Enterprise.sln and runs every test project of it under Mono (xunit console runner).
set -euo pipefail
cd "$(dirname "$0")"
if [ -z "${DISPLAY:-}" ] && command -v xvfb-run >/dev/null; then exec xvfb-run -a bash "$0" "$@"; fi
export MONO_IOMAP=all
dotnet build Enterprise.sln -c Release -nologo -v q
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: *//')
runner="$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
fail=0
for proj in $(dotnet sln Enterprise.sln list | grep '^tests/'); do
  name=$(basename "$proj"); name=${name%.*}
  mono "$runner" "$(dirname "$proj")/bin/Release/net48/$name.dll" -noshadow -parallel none || fail=1
done
exit $fail
