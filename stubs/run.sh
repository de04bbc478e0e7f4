#!/bin/bash
# Starts one of the two programs, named by its exe, as its user does: stand-ins set up and started,
# working folder = the output folder, display from Xvfb when none is set. The tray program also gets a
# tray host (trayer), a compositor (xcompmgr: its form's zero opacity then hides it) and MONO_PATH:
# Mono runs the "ALRIRO PC Info.exe" that Show starts from the path the code writes with a backslash,
# and then looks for that program's assemblies in the folder above it.
cd "$(dirname "$0")/.." || exit 1
. stubs/setup.sh
if [ "$1" = PCInfoTaskBar.exe ]; then
    pgrep -x trayer >/dev/null || { trayer --edge bottom --align right --widthtype pixel --width 100 --height 32 >/dev/null 2>&1 & }
    pgrep -x xcompmgr >/dev/null || { xcompmgr >/dev/null 2>&1 & }
    export MONO_PATH=$PWD/out
    sleep 1
fi
cd out && exec mono "$1"
