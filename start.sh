#!/usr/bin/env bash
# Builds and starts the program under Mono (under xvfb-run where there is no display).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/ugomemoExplorer.vbproj -nologo -v q
export MONO_IOMAP=all
run=(mono src/bin/Debug/net48/ugomemoExplorer.exe)
[ -n "${DISPLAY:-}" ] || run=(xvfb-run -a "${run[@]}")
"${run[@]}"
