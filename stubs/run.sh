#!/bin/bash
# Starts one of the two programs, named by its exe, as its user does: stand-ins set up and started,
# working folder = the output folder, display from Xvfb when none is set, a tray host for the tray program.
cd "$(dirname "$0")/.." || exit 1
. stubs/setup.sh
if [ "$1" = PCInfoTaskBar.exe ] && ! pgrep -x trayer >/dev/null; then
    trayer --edge bottom --align right --widthtype pixel --width 100 --height 32 >/dev/null 2>&1 &
    sleep 1
fi
cd out && exec mono "$1"
