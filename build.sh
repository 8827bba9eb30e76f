#!/usr/bin/env bash
# Builds every part into bin/ and runs the tests under Mono (shared/HOST.md), with the video sites'
# stand-in serving tests/videolar on 127.0.0.1:$PORT for the download tests. Without a display it
# runs itself under Xvfb.
set -e
cd "$(dirname "$0")"
[ -n "$DISPLAY" ] || exec xvfb-run -a bash "$0" "$@"
dotnet build Fidyo.slnx -nologo
PORT=${PORT:-8765}
mono bin/videositeleri.exe tests/videolar "$PORT" &
sunucu=$!
trap 'kill $sunucu' EXIT
sleep 1
runner=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')nunit.consolerunner/3.16.3/tools/nunit3-console.exe
MONO_IOMAP=all http_proxy=http://127.0.0.1:$PORT mono "$runner" bin/tests.dll --noresult
