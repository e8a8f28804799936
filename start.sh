#!/usr/bin/env bash
# Starts the stand-in business-object server on 127.0.0.1:8085 (the port TFLSettings.xml names),
# then the client, on the desktop's display or, where there is none, under Xvfb.
set -e
cd "$(dirname "$0")"
dotnet build PRILAVEX.sln -nologo -v q
mono stubs/BOServer/bin/Debug/net48/BOServer.exe 8085 "${BOSERVER_DATA:-$PWD/BOServer.data.xml}" &
server=$!
trap 'kill $server' EXIT
sleep 3
cd PRILAVEX/src/bin/Debug/net48
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then mono PRILAVEX.exe; else xvfb-run -a -s "-screen 0 1400x900x24" mono PRILAVEX.exe; fi
