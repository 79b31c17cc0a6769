#!/bin/bash
# Starts Solnenor under Mono after the host-setup step, with the local stand-in for the vendor's
# servers (reached through http_proxy) and the explorer.exe stand-in on PATH. Build first:
# dotnet build Solnenor.slnx
# On Windows the program is a process of its own name, which its single-instance check looks
# for; under Mono a process is named after the runtime's binary, so Mono runs from a copy
# named Solnenor.
cd "$(dirname "$0")"
mono stubs/HostSetup/bin/Debug/net48/HostSetup.exe
STATE=${VENDOR_STATE:-/tmp/vendorserver}
if ! kill -0 "$(cat "$STATE/pid" 2>/dev/null)" 2>/dev/null; then
  /usr/bin/python3 stubs/vendorserver/server.py 8765 --state-dir "$STATE" \
    --autoupdate stubs/AutoUpdate/bin/Debug/net48/AutoUpdate.exe >"$STATE.log" 2>&1 &
  sleep 1
fi
HOST=/tmp/solnenor-host/Solnenor
[ -x "$HOST" ] || { mkdir -p /tmp/solnenor-host && cp "$(readlink -f "$(command -v mono)")" "$HOST"; }
export PATH=$PWD/stubs/explorer:$PATH http_proxy=http://127.0.0.1:8765 MONO_IOMAP=all
if [ -z "$DISPLAY" ]; then RUN=1; fi
exec ${RUN:+xvfb-run -a -s "-screen 0 1280x1024x24"} "$HOST" 003_Solnenor/src/bin/Debug/net48/Solnenor.exe "$@"
