#!/usr/bin/env bash
# Starts the program: the local servers (stubs/server), the build, then Mono under Xvfb.
# With DISPLAY set the window opens there; without it on a new Xvfb display :1.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
bash "$here/stubs/server/start-servers.sh" >/dev/null
dotnet build "$here/src/DalveTra.vbproj" -o "$here/src/bin/Programm" -nologo -v q
export MONO_IOMAP=all LANG=de_DE.UTF-8 windir='C:\Windows'
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:1
  pgrep -f "Xvfb :1 " >/dev/null || { Xvfb :1 -screen 0 1280x1024x24 >/dev/null 2>&1 & sleep 1; }
fi
cd "$here/src/bin/Programm"
exec mono DalveTra.exe
