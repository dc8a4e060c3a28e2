#!/usr/bin/env bash
# Starts the web service stand-in under Mono in the background (built by the solution), unless
# something already listens on its port, and waits until it answers.
# Usage: stubs/service1/start.sh DATAFOLDER [PORT]
here="$(cd "$(dirname "$0")" && pwd)"
data="$1"; port="${2:-8733}"
if ! (exec 3<>/dev/tcp/127.0.0.1/"$port") 2>/dev/null; then
  mkdir -p "$data"
  nohup mono "$here/bin/Debug/net48/service1.exe" --port "$port" --data "$data" > "$data/service1.log" 2>&1 &
  for i in $(seq 1 100); do
    (exec 3<>/dev/tcp/127.0.0.1/"$port") 2>/dev/null && break
    sleep 0.2
  done
fi
