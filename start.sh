#!/usr/bin/env bash
# Starts CALVALIN (or, with `demo`, the DemoControls example); under Xvfb where there is no display.
set -e
cd "$(dirname "$0")"
./setup.sh
source ./env.sh
exe=CALVALIN/src/bin/Debug/net48/CALVALIN.exe
[ "$1" = demo ] && exe=DemoControls/example/bin/Debug/net48/DemoControlsExample.exe
if [ -n "$DISPLAY" ]; then exec mono "$exe"; else exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "$exe"; fi
