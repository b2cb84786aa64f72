#!/usr/bin/env bash
# Builds the program and its tests, starts MariaDB (127.0.0.1) and a virtual display, runs the
# tests under Mono, and prints one closing line "N passed, N failed".
set -euo pipefail
cd "$(dirname "$0")/.."
server=${PRIRIBEX_DB_SERVER:-127.0.0.1}
bash db/start-db.sh "$server" "${PRIRIBEX_DB_DIR:-/tmp/priribex-mysql}"
dotnet build tests/PririBex.Tests/PririBex.Tests.vbproj -nologo -v q
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  export DISPLAY=:99
  sleep 1
fi
export MONO_IOMAP=all PRIRIBEX_DB_SERVER="$server"
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
set +e
timeout 2400 mono "$runner" tests/PririBex.Tests/bin/Debug/net48/PririBex.Tests.dll -noshadow -noappdomain -xml /tmp/priribex-tests.xml | tee /tmp/priribex-tests.log
rc=${PIPESTATUS[0]}
set -e
total=$(grep -o 'Total: [0-9]*' /tmp/priribex-tests.log | tail -1 | grep -o '[0-9]*' || echo 0)
failed=$(( $(grep -o 'Failed: [0-9]*' /tmp/priribex-tests.log | tail -1 | grep -o '[0-9]*' || echo 0) + $(grep -o 'Errors: [0-9]*' /tmp/priribex-tests.log | tail -1 | grep -o '[0-9]*' || echo 0) ))
skipped=$(grep -o 'Skipped: [0-9]*' /tmp/priribex-tests.log | tail -1 | grep -o '[0-9]*' || echo 0)
echo "$(( total - failed - skipped )) passed, $failed failed"
exit $rc
