#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono on a virtual display.
set -eu
cd "$(dirname "$0")/.."
dotnet build tests/zalmerix.Tests.vbproj -nologo -v q
desk=$(mktemp -d)
cp -r src/Desktop/. "$desk"
set +e
# -noreset: the runner's first X connection closes at once, and a server that resets then drops the next.
XDG_DESKTOP_DIR="$desk" MONO_IOMAP=all timeout 1800 xvfb-run -a -s "-screen 0 1280x800x24 -noreset" \
  mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
  tests/bin/Debug/net48/zalmerix.Tests.dll -noshadow -parallel none | tee /tmp/zalmerix-tests.log
rc=${PIPESTATUS[0]}
set -e
grep -o "Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*" /tmp/zalmerix-tests.log | tail -1 |
  awk -F'[:,] *' '{ print ($2 - $6 - $4) " passed, " ($6 + $4) " failed" }'
exit $rc
