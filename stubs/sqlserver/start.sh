#!/usr/bin/env bash
# Starts the SQL Server stand-in in the background (built by the solution), unless something
# already listens on its port, and waits until it answers.
# Usage: stubs/sqlserver/start.sh DBFILE [PORT]
here="$(cd "$(dirname "$0")" && pwd)"
db="$1"; port="${2:-1433}"
if ! (exec 3<>/dev/tcp/127.0.0.1/"$port") 2>/dev/null; then
  mkdir -p "$(dirname "$db")"
  nohup dotnet "$here/bin/Debug/net10.0/sqlserver.dll" --port "$port" --db "$db" \
    --schema "$here/../../003_JALSAFEN/src/schema.sql" > "$db.log" 2>&1 &
  for i in $(seq 1 100); do
    (exec 3<>/dev/tcp/127.0.0.1/"$port") 2>/dev/null && break
    sleep 0.2
  done
fi
