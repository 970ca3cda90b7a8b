#!/bin/bash
# Starts AP011: the databases up, then the program (under xvfb-run where no display is set).
set -e
cd "$(dirname "$0")"
[ -f bin/EXE/AP011.exe ] || bash build.sh
bash db/setup.sh
export MONO_IOMAP=all
# Mono names a process after its runtime's file: run the runtime under the program's name, so
# that App.PrevInstance finds a copy that is already running.
MONO=$(readlink -f "$(command -v mono)")
ln -f "$MONO" bin/EXE/AP011 2>/dev/null || cp -u "$MONO" bin/EXE/AP011
if [ -z "$DISPLAY" ]; then
  exec xvfb-run -a -s "-screen 0 1024x768x24" bin/EXE/AP011 bin/EXE/AP011.exe
fi
exec bin/EXE/AP011 bin/EXE/AP011.exe
