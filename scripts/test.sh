#!/usr/bin/env bash
# The test command: installs what is missing, builds, starts the receipt printer stand-in and,
# where there is no DISPLAY, Xvfb, then runs all tests under Mono. The tests start the fiscal
# processor stand-in themselves.
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/setup.sh
bash stubs/printer.sh >/dev/null
if [ -z "${DISPLAY:-}" ]; then
    display=97
    while [ -e /tmp/.X$display-lock ]; do display=$((display + 1)); done
    Xvfb :$display -screen 0 1280x1024x24 >/dev/null 2>&1 &
    xvfb=$!
    trap 'kill $xvfb' EXIT
    export DISPLAY=:$display
    sleep 1
fi
cd tests/KasaMiddle.Tests/bin/Debug/net48
LANG=sr_RS.UTF-8@latin mono "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    KasaMiddle.Tests.dll -noshadow 2> >(grep -v "Gtk-WARNING\|fallback 'C' locale" >&2)
