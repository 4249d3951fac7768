#!/usr/bin/env bash
# Starts the board stand-in (stubs/board.py) on /dev/ttyUSB0 with a copy of the default
# configuration as its active config.yaml, then the program; stops the stand-in when it ends.
# BOARD_DIR keeps the board's folder elsewhere; under Xvfb set DISPLAY first.
set -e
cd "$(dirname "$0")"
dotnet build src/SelneVel.vbproj -v q -nologo
gcc -shared -fPIC -o stubs/modemlines.so stubs/modemlines.c -ldl
board_dir=${BOARD_DIR:-$HOME/garsatra-board}
mkdir -p "$board_dir"
[ -e "$board_dir/config.yaml" ] || cp src/Garsatragr.yaml "$board_dir/config.yaml"
python3 stubs/board.py --dir "$board_dir" --link /dev/ttyUSB0 > board.log 2>&1 &
board=$!
trap 'kill $board' EXIT
sleep 1
LD_PRELOAD=$PWD/stubs/modemlines.so MONO_IOMAP=all mono src/bin/Debug/net48/SelneVel.exe
