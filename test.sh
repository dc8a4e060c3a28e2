#!/usr/bin/env bash
# Builds everything and runs all tests. Usage: ./test.sh
cd "$(dirname "$0")"
export MONO_IOMAP=all
# As in start.sh: stand-ins for Windows programs the app starts (calc.exe).
export PATH="$(pwd)/stubs/bin:$PATH"
dotnet build JALSAFEN.sln -nologo -v q || { echo "0 passed, 1 failed"; exit 1; }

if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:99
  pgrep -x Xvfb >/dev/null || { Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & sleep 1; }
fi

# A fresh database for the SQL Server stand-in on 127.0.0.1:1433.
pkill -f "sqlserver.dll --port 1433" 2>/dev/null; sleep 0.5
rm -f .run/test.db*
stubs/sqlserver/start.sh .run/test.db 1433
# The web service stand-in on 127.0.0.1:8733.
pkill -f "service1.exe --port 8733" 2>/dev/null; sleep 0.5
rm -rf .run/service1-test
stubs/service1/start.sh .run/service1-test 8733

runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
passed=0; failed=0
# A fresh home for Mono's own dialog settings (~/.mono/mwf_config): a file dialog left
# pointing at a folder that is gone stops at a message box.
rm -rf .run/home; mkdir -p .run/home
for dll in 002_DB/tests/bin/Debug/net48/DB.Tests.dll \
           001_datagrid/tests/bin/Debug/net48/datagrid.Tests.dll \
           003_JALSAFEN/tests/bin/Debug/net48/App.Tests.dll; do
  xml=".run/$(basename "$dll" .dll).xml"
  rm -f "$xml"
  HOME="$(pwd)/.run/home" timeout 900 mono "$runner" "$dll" -noshadow -xml "$xml"
  if [ -f "$xml" ]; then
    p=$(grep -o '<assembly [^>]*' "$xml" | grep -o ' passed="[0-9]*"' | grep -o '[0-9]*')
    f=$(grep -o '<assembly [^>]*' "$xml" | grep -o ' failed="[0-9]*"' | grep -o '[0-9]*')
    passed=$((passed + ${p:-0})); failed=$((failed + ${f:-0}))
  else
    failed=$((failed + 1))
  fi
done
pkill -f "sqlserver.dll --port 1433" 2>/dev/null
pkill -f "service1.exe --port 8733" 2>/dev/null
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
