#!/usr/bin/env bash
# Builds every part, then runs each part's tests under Mono, one after another, in a virtual X display.
[ -n "$IN_XVFB" ] || IN_XVFB=1 exec xvfb-run -a bash "$0" "$@"
cd "$(dirname "$0")"
export PATH="$PWD/stubs:$PATH"  # vbnc, for 005
dotnet build || exit 1
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
status=0
for tests in */tests/bin/Debug/net48/*.Tests.dll; do
    mono "$runner" "$tests" -parallel none -noshadow || status=1
done
exit $status
