#!/usr/bin/env bash
# The start command: installs what is missing, builds, starts the fiscal processor stand-in
# (on the port of EsdcLink), the receipt printer stand-in and, where there is no DISPLAY, Xvfb,
# runs the program with Serbian regional settings, and stops what it started when it closes.
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/setup.sh
bash stubs/printer.sh >/dev/null
exe=src/bin/Debug/net48
port=$(sed -n 's|^EsdcLink=http://127.0.0.1:\([0-9]*\)/.*|\1|p' "$exe/KasaMiddle.ini")
pids=()
trap 'kill "${pids[@]}" 2>/dev/null' EXIT
mono stubs/Pfr/bin/Debug/net48/Pfr.exe "${port:-7070}" > /tmp/kasamiddle-pfr.log 2>&1 &
pids+=($!)
if [ -z "${DISPLAY:-}" ]; then
    Xvfb :98 -screen 0 1280x1024x24 >/dev/null 2>&1 &
    pids+=($!)
    export DISPLAY=:98
    echo "No DISPLAY: the program runs on Xvfb display :98"
fi
sleep 1
cd "$exe"
LANG=sr_RS.UTF-8@latin mono KasaMiddle.exe
