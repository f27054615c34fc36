#!/usr/bin/env bash
# Installs the Debian packages AlnoRex needs under Mono and builds AlnoRex, the Alsalia API
# stand-in and the tests. Sourced by start.sh and tests/run, it also gives them start_api_stub and
# start_xvfb, and stops every background job they start when the sourcing script exits.
set -e
cd "$(dirname "${BASH_SOURCE[0]}")"
packages="mono-runtime libmono-system-windows-forms4.0-cil libmono-system-io-compression4.0-cil
  libmono-system-io-compression-filesystem4.0-cil libmono-system-runtime4.0-cil xvfb"
dpkg -s $packages > /dev/null 2>&1 || { apt-get update -qq && apt-get install -y -qq $packages; }
dotnet build tests/AlnoRex.Tests -c Release -nologo -v q
dotnet build stubs/AlsaliaApi -c Release -nologo -v q
trap 'kill $(jobs -p) 2> /dev/null' EXIT

# Starts the stand-in on loopback port $1 in the background and waits until it answers.
start_api_stub() {
  mono stubs/AlsaliaApi/bin/Release/net48/AlsaliaApi.exe "$1" > stubs/AlsaliaApi/bin/Release/net48/stub.log 2>&1 &
  until (echo > /dev/tcp/127.0.0.1/"$1") 2> /dev/null; do sleep 0.2; done
}

# Starts Xvfb in the background on the first display that no other X server holds, even one that
# shares only /tmp or only the network with this run, and points DISPLAY at it once it accepts
# clients.
start_xvfb() {
  coproc XVFB { exec Xvfb -displayfd 1 -nolisten tcp 2> /dev/null; }
  read -r display <&"${XVFB[0]}"
  export DISPLAY=:$display
}
