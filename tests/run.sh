#!/usr/bin/env bash
# Builds SweetDiary and runs its tests under Mono, in Xvfb with openbox; installs what is missing.
set -eu
cd "$(dirname "$0")/.."
pkgs="mono-complete libmono-sqlite4.0-cil xvfb openbox"
if ! dpkg -s $pkgs >/dev/null 2>&1; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $pkgs >/dev/null
fi
if [ -z "${DISPLAY:-}" ]; then
    export DISPLAY=:91
    Xvfb $DISPLAY -screen 0 800x600x24 >/dev/null 2>&1 &
    xvfb=$!
    sleep 2
    openbox >/dev/null 2>&1 &
    wm=$!
    trap 'kill $wm $xvfb' EXIT
    sleep 2
fi
dotnet test tests/SweetDiary.Tests.vbproj
