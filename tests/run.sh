#!/usr/bin/env bash
# Builds the program, the shell32 stand-in and the tests, then runs the tests under Mono on an
# Xvfb display of their own (-noreset: a server that resets when its last client leaves refuses
# the connections made meanwhile), with a HOME of their own so that no user's registry is touched.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests -nologo -v q
gcc -shared -fPIC -o stubs/libshell32.so stubs/shell32.c
# The runner is copied beside the built program and RS_FAQ.mht, so that Application.StartupPath
# is the program's own folder, as when the system starts it.
out=tests/bin/Debug/net48
cp -n "$(dotnet nuget locals global-packages --list | sed 's/^[^:]*: *//')"/xunit.runner.console/2.9.3/tools/net48/* "$out"
home="$(mktemp -d)"
Xvfb -displayfd 3 -screen 0 1280x1024x24 -nolisten tcp -noreset 3>"$home/display" 2>/dev/null &
xvfb=$!
trap 'kill $xvfb; wait $xvfb' EXIT
while [ ! -s "$home/display" ]; do sleep 0.1; done
DISPLAY=":$(cat "$home/display")" HOME="$home" LD_LIBRARY_PATH="$PWD/stubs" MONO_IOMAP=all \
    mono "$out/xunit.console.exe" "$out/RandomScreensaver2.Tests.dll" -appdomains denied -parallel none -noshadow "$@"
