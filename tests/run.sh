#!/usr/bin/env bash
# The test command: builds the tests and runs them under mono with a temporary home and a display.
set -u
cd "$(dirname "$0")/.."
dotnet build tests/ZAManager.Tests -v q -nologo || exit 1
runner=$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: *//')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
home=$(mktemp -d)
export HOME=$home XDG_CONFIG_HOME=$home/.config MONO_IOMAP=all
mkdir -p "$HOME/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run"
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:78
  Xvfb "$DISPLAY" -screen 0 1280x800x24 >/dev/null 2>&1 & xvfb=$!
  sleep 1
fi
mono "$runner" tests/ZAManager.Tests/bin/Debug/net48/ZAManager.Tests.dll -parallel none -noshadow "$@"
rc=$?
[ -n "${xvfb:-}" ] && kill "$xvfb"
rm -rf "$home"
exit $rc
