#!/usr/bin/env bash
# Builds the program, the stand-ins in stubs/ and the tests, then runs the tests under Mono and Xvfb.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
dotnet build "$here/tests/ElriRix.Tests.vbproj" -nologo -v q
runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
settings=$(mktemp -d)
trap 'rm -rf "$settings"' EXIT
export MONO_IOMAP=all XDG_CONFIG_HOME="$settings"
xvfb-run -a -s "-screen 0 1280x1024x24" \
  mono "$runner" "$here/tests/bin/Debug/net48/ElriRix.Tests.dll" -parallel none -noshadow "$@"
