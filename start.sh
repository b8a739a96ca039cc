#!/usr/bin/env bash
# Starts GarneRen with its stand-ins: builds the program and the stand-in web server
# (stubs/StandInServer), starts the server in the background on 127.0.0.1, port $GARNEREN_PORT
# (8090 unless set), with the data file stubs/StandInData.xml, points the program's WebBrowser at it
# (GARNEREN_WEB_SERVER), puts stubs/ (the notepad stand-in) on PATH and runs the program on $DISPLAY,
# or under xvfb-run when there is none. The licence server's MariaDB is started and the program's INI
# pointed at the server's REST service first (stubs/stand-ins).
# A window manager is started too (it exits at once where one runs already): Mono's SendKeys, which
# the ClearView sign-in uses, reaches only the active window, and X has one only under a manager.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src >/dev/null
dotnet build stubs/StandInServer >/dev/null
export PATH="$PWD/stubs:$PATH"
port="${GARNEREN_PORT:-8090}"
stubs/stand-ins src/bin/Debug/net48 "$port"
mono stubs/StandInServer/bin/Debug/net48/StandInServer.exe stubs/StandInData.xml "$port" &
server=$!
trap 'kill $server' EXIT
export GARNEREN_WEB_SERVER="http://127.0.0.1:$port" MONO_IOMAP=all
cd src/bin/Debug/net48
if [ -n "${DISPLAY:-}" ]; then
  (openbox >/dev/null 2>&1 &)
  mono GarneRen.exe
else
  xvfb-run -a sh -c '(openbox >/dev/null 2>&1 &); mono GarneRen.exe'
fi
