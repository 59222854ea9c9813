#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, then runs the tests under Mono and Xvfb with
# the stub site (stubs/site) as the proxy and the stand-in browser engine (stubs/webbrowser).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build stubs/site/site.vbproj -nologo -v q
dotnet build stubs/webbrowser/mono-webkit.vbproj -nologo -v q
dotnet build tests/ugomemoExplorer.Tests.vbproj -nologo -v q
port=${SITE_PORT:-18631}
mono stubs/site/bin/Debug/net48/site.exe "$port" stubs/site/data &
site=$!
trap 'kill $site' EXIT
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export MONO_BROWSER_ENGINE=webkit MONO_PATH=$PWD/stubs/webbrowser/bin/Debug/net48
http_proxy=http://127.0.0.1:$port/ MONO_IOMAP=all xvfb-run -a mono "$runner" tests/bin/Debug/net48/ugomemoExplorer.Tests.dll
