#!/bin/bash
# Starts AP011: the databases up, then the program (under xvfb-run where no display is set).
set -e
cd "$(dirname "$0")"
[ -f bin/EXE/AP011.exe ] || bash build.sh
bash db/setup.sh
export MONO_IOMAP=all
if [ -z "$DISPLAY" ]; then
  exec xvfb-run -a -s "-screen 0 1024x768x24" mono bin/EXE/AP011.exe
fi
exec mono bin/EXE/AP011.exe
