#!/usr/bin/env bash
# Builds and starts the program under Mono (under xvfb-run where there is no display) with its
# stand-ins: the stub site (stubs/site) as the http_proxy, the stand-in browser engine
# (stubs/webbrowser), and a folder holding ffmpeg.exe.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build stubs/site/site.vbproj -nologo -v q
dotnet build stubs/webbrowser/mono-webkit.vbproj -nologo -v q
dotnet build src/ugomemoExplorer.vbproj -nologo -v q
mkdir -p .run/ffmpeg "$HOME/Desktop"   # the desktop is the default download folder
ln -sf "$(command -v ffmpeg)" .run/ffmpeg/ffmpeg.exe
echo "ffmpeg folder for 設定 > 設定: $PWD/.run/ffmpeg/"
port=${SITE_PORT:-18631}
mono stubs/site/bin/Debug/net48/site.exe "$port" stubs/site/data &
site=$!
trap 'kill $site' EXIT
export MONO_IOMAP=all http_proxy=http://127.0.0.1:$port/
export MONO_BROWSER_ENGINE=webkit MONO_PATH=$PWD/stubs/webbrowser/bin/Debug/net48
run=(mono src/bin/Debug/net48/ugomemoExplorer.exe)
[ -n "${DISPLAY:-}" ] || run=(xvfb-run -a "${run[@]}")
"${run[@]}"
