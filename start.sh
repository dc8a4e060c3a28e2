#!/usr/bin/env bash
# Starts the program: builds it if needed, starts the stand-ins and runs it under Mono.
# Usage: ./start.sh   (uses DISPLAY, or starts Xvfb on :99 when none is set)
cd "$(dirname "$0")"
root="$(pwd)"
out="003_JALSAFEN/src/bin/Debug/net48"
[ -f "$out/JALSAFEN.exe" ] || dotnet build JALSAFEN.sln -nologo -v q || exit 1
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:99
  pgrep -x Xvfb >/dev/null || { Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & sleep 1; }
fi
stubs/sqlserver/start.sh "$root/.run/jalsafen.db" 1433
stubs/service1/start.sh "$root/.run/service1" 8733
export MONO_IOMAP=all
export PATH="$root/stubs/bin:$PATH"
cd "$out" && exec mono JALSAFEN.exe "$@"
