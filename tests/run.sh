#!/usr/bin/env bash
# The test command: builds the tests and runs them under mono with a temporary home and a display.
set -u
cd "$(dirname "$0")/.."
dotnet build tests/ZAManager.Tests -v q -nologo || exit 1
dotnet build stubs/UpdateServer -v q -nologo >/dev/null || exit 1
runner=$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: *//')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
home=$(mktemp -d)
# A newer release of the program for the stand-in update server.
dotnet build src/ZAManager.vbproj -v q -nologo -p:Version=99.0.0.0 -p:IntermediateOutputPath="$home/release/obj/" -o "$home/release" >/dev/null || exit 1
export HOME=$home XDG_CONFIG_HOME=$home/.config MONO_IOMAP=all
mkdir -p "$HOME/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run"
newer=$(stubs/update-server.sh 8391 "$home/reports.log" "$home/release/ZAManager.exe" "Neue Version")
same=$(stubs/update-server.sh 8392 "$home/reports.log" src/bin/Debug/net48/ZAManager.exe)
export ZAM_SERVER_NEWER=http://127.0.0.1:8391 ZAM_SERVER_SAME=http://127.0.0.1:8392 ZAM_SERVER_LOG=$home/reports.log ZAM_SERVER_RELEASE=$home/release/ZAManager.exe
# As the start script does, the program reaches the (same-version) update server through its proxy.
export http_proxy=$ZAM_SERVER_SAME
if [ -z "${DISPLAY:-}" ]; then
  Xvfb -displayfd 3 -screen 0 1280x800x24 3>"$home/display" >/dev/null 2>&1 & xvfb=$!
  until [ -s "$home/display" ]; do sleep 0.2; done
  export DISPLAY=:$(cat "$home/display")
fi
mono --debug "$runner" tests/ZAManager.Tests/bin/Debug/net48/ZAManager.Tests.dll -parallel none -noshadow "$@"
rc=$?
kill "$newer" "$same"
[ -n "${xvfb:-}" ] && kill "$xvfb"
rm -rf "$home"
exit $rc
