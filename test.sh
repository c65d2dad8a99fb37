#!/usr/bin/env bash
# Builds the program, the stand-ins in stubs/ and the tests, then runs the tests under Mono and Xvfb.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
dotnet build "$here/tests/ElriRix.Tests.vbproj" -nologo -v q -clp:ErrorsOnly
runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
"$here/printer.sh"
settings=$(mktemp -d)
trap 'rm -rf "$settings"' EXIT
case "${LANG:-C}" in C|C.*|POSIX) LANG=en_US.UTF-8 ;; esac
export LANG MONO_IOMAP=all XDG_CONFIG_HOME="$settings"
summary="$settings/summary"
run() {
  xvfb-run -a -s "-screen 0 1280x1024x24" \
    mono "$runner" "$here/tests/bin/Debug/net48/ElriRix.Tests.dll" -parallel none -noshadow "$@" | tee -a "$summary"
}
if [ $# -gt 0 ]; then run "$@"; exit; fi
# Starting and exiting the program take a program run each; the other tests share one.
status=0
run -noclass ElriRix.Tests.StartTests -noclass ElriRix.Tests.ExitTests || status=1
run -class ElriRix.Tests.StartTests || status=1
run -class ElriRix.Tests.ExitTests || status=1
awk -F'[:,] *' '/Total: [0-9]+, Errors/ { t += $2; e += $4; f += $6; s += $8 }
  END { printf "tests: %d passed, %d failed, %d skipped\n", t - e - f - s, e + f, s }' "$summary"
exit $status
