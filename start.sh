#!/bin/bash
# Starts myhouse or AutoUpdate from out/ with the stand-ins they need:
#   ./start.sh myhouse   |   ./start.sh AutoUpdate
# The stand-in web host (stubs/webhost) runs on port 8765 with its files in out/webhost/;
# both programs reach it through http_proxy.
cd "$(dirname "$0")/out" || exit 1
[ -d webhost ] || cp -r ../stubs/webhost/data webhost
mkdir -p webhost/update
if ! pgrep -f "WebHost.exe 8765" >/dev/null; then
    mono ../stubs/webhost/bin/Debug/net48/WebHost.exe 8765 webhost >webhost.log 2>&1 &
    sleep 1
fi
pgrep -x cupsd >/dev/null || cupsd 2>/dev/null
export http_proxy=http://127.0.0.1:8765 MONO_IOMAP=all FONTCONFIG_FILE="$PWD/../stubs/fonts/fonts.conf"
exec mono "$1.exe"
