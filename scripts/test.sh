#!/usr/bin/env bash
# Builds the program and its tests, starts MariaDB (127.0.0.1) and, where there is no display, a
# virtual one; runs the tests under Mono and prints one closing line "N passed, N failed".
set -euo pipefail
cd "$(dirname "$0")/.."
server=${PRIRIBEX_DB_SERVER:-127.0.0.1}
bash db/start-db.sh "$server" "${PRIRIBEX_DB_DIR:-/tmp/priribex-mysql}"
dotnet build tests/PririBex.Tests/PririBex.Tests.vbproj -nologo -v q
export MONO_IOMAP=all PRIRIBEX_DB_SERVER="$server"
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
run=(timeout 2400 mono "$runner" tests/PririBex.Tests/bin/Debug/net48/PririBex.Tests.dll -noshadow -noappdomain)
[ -n "${DISPLAY:-}" ] || run=(xvfb-run -a -s "-screen 0 1280x1024x24" "${run[@]}")
set +e
"${run[@]}" | tee /tmp/priribex-tests.log
rc=${PIPESTATUS[0]}
set -e
count() { grep -o "$1: [0-9]*" /tmp/priribex-tests.log | tail -1 | grep -o '[0-9]*' || echo 0; }
failed=$(( $(count Failed) + $(count Errors) ))
total=$(count Total)
echo "$(( total - failed - $(count Skipped) )) passed, $failed failed"
# Mono may end the runner with an error while it tears the forms down after the summary;
# the summary decides.
[ "$total" -gt 0 ] && [ "$failed" -eq 0 ] || exit $(( rc == 0 ? 1 : rc ))
