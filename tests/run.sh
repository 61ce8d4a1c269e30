#!/usr/bin/env bash
# Installs what is missing, builds olctl and its tests, and runs the tests under a virtual X display.
# The tests start fldigi themselves.
set -euo pipefail
cd "$(dirname "$0")/.."

packages="mono-devel libmono-system-windows-forms4.0-cil xvfb xauth xdotool fldigi"
if ! dpkg -s $packages >/dev/null 2>&1; then
    sudo=""
    [ "$(id -u)" = 0 ] || sudo=sudo
    $sudo apt-get update
    DEBIAN_FRONTEND=noninteractive $sudo apt-get install -y $packages
fi

dotnet build tests/olctl.Tests.vbproj
cd tests/bin/Debug/net48
timeout 600 xvfb-run -a -s "-screen 0 1280x1024x24" mono xunit.console.exe olctl.Tests.dll
