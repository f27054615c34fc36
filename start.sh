#!/usr/bin/env bash
# Builds AlnoRex and runs it under Mono against the Alsalia API stand-in on a loopback port.
set -e
. "$(dirname "$0")/build.sh"
port=${ALSALIA_PORT:-18765}
start_api_stub "$port"
app=src/bin/Release/net48
[ -f $app/settings.txt ] || echo 'API_Protocol|http://' > $app/settings.txt
[ -n "${DISPLAY:-}" ] || start_xvfb
MONO_IOMAP=all http_proxy=http://127.0.0.1:$port mono $app/AlnoRex.exe
