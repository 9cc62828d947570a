#!/usr/bin/env bash
# Builds every project in the repository and runs every test project under Mono.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all LANG=en_US.UTF-8
projects=$(find . -name '*.vbproj' -o -name '*.csproj' | grep -v '/obj/' | sort)
for p in $projects; do
  dotnet build "$p" -nologo -v quiet -clp:ErrorsOnly
done
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
run=(mono "$runner")
[ -n "${DISPLAY:-}" ] || run=(xvfb-run -a "${run[@]}")
for p in $(echo "$projects" | grep '/tests/'); do
  name=$(basename "${p%.*}")
  timeout 1200 "${run[@]}" "$(dirname "$p")/bin/Debug/net48/$name.dll" -noshadow -parallel none
done
