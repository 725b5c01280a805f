#!/usr/bin/env bash
# Start script for this machine (not part of the program): gives ZA-Manager what a Windows host has,
# the Run key of Mono's registry and, without a desktop, a display with a tray, then runs it with mono.
# It also starts the stand-in update server (stubs/update-server.sh) as the program's proxy; ZAM_RELEASE
# names a newer exe for it to offer, ZAM_NOTES its release notes. Arguments are passed on (noupdate,
# restarttest).
set -u
here=$(cd "$(dirname "$0")" && pwd)
exe=${ZAM_EXE:-$here/../src/bin/Debug/net48/ZAManager.exe}
mkdir -p "$HOME/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run"
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:${ZAM_DISPLAY:-77}
  Xvfb "$DISPLAY" -screen 0 1280x800x24 >/dev/null 2>&1 & desktop=$!
  sleep 1
  trayer --edge top --align right --widthtype request --height 24 >/dev/null 2>&1 & desktop="$desktop $!"
  sleep 1
fi
port=${ZAM_UPDATE_PORT:-8377}
server=$("$here/update-server.sh" "$port" "${XDG_CONFIG_HOME:-$HOME/.config}/zam-update-server/reports.log" ${ZAM_RELEASE:+"$ZAM_RELEASE" "${ZAM_NOTES:-}"})
trap 'kill $server ${desktop:-}' EXIT
export http_proxy=http://127.0.0.1:$port MONO_IOMAP=all
ZAM_START=$$ mono "$exe" "$@"
# An update starts the new version from the program, with mono too: keep what this script started while
# a mono process that carries ZAM_START still runs (xclip's serving copies carry it too, so only mono counts).
started() {
  for pid in $(pgrep mono); do
    tr '\0' '\n' 2>/dev/null <"/proc/$pid/environ" | grep -qx "ZAM_START=$$" && return 0
  done
  return 1
}
while started; do sleep 1; done
