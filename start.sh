#!/usr/bin/env bash
# Starts the program under Mono on the current display, with the robot stand-in from stubs/ on COM8.
# Everything runs in the folder run/: the stand-in links COM8 there, and the program's default file
# paths ("C:\Program Files\Linefollower\...") resolve under it, so their folders are made here, as an
# installer would. The stand-in's output is shown and kept in run/robot.log.
set -e
top=$(cd "$(dirname "$0")" && pwd)
dotnet build "$top/src/Besturinglinefollower.vbproj" -nologo -v q
dotnet build "$top/stubs/Robot/Robot.vbproj" -nologo -v q
gcc -shared -fPIC -o "$top/stubs/modemlines.so" "$top/stubs/modemlines.c" -ldl
mkdir -p "$top/run/C:/Program Files/Linefollower/Values" "$top/run/C:/Program Files/Linefollower/Settings"
cd "$top/run"
rm -f COM8
mono "$top/stubs/Robot/bin/Debug/net48/Robot.exe" COM8 > >(tee robot.log) &
robot=$!
trap 'kill $robot' EXIT
until [ -L COM8 ]; do sleep 0.2; done
MONO_IOMAP=all LD_PRELOAD="$top/stubs/modemlines.so" mono "$top/src/bin/Debug/net48/Besturinglinefollower.exe"
