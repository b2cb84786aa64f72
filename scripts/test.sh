#!/usr/bin/env bash
# Builds the program and its tests, starts MariaDB (127.0.0.1) and, where there is no display, a
# virtual one (Xvfb); runs each test class under Mono in a runner of its own (the program keeps its
# state in modules and one main window) and prints one closing line "N passed, N failed".
set -euo pipefail
cd "$(dirname "$0")/.."
server=${PRIRIBEX_DB_SERVER:-127.0.0.1}
bash db/start-db.sh "$server" "${PRIRIBEX_DB_DIR:-/tmp/priribex-mysql}"
# Each run starts with no pellebexdb, which the first test's root login makes from the blank
# database: an earlier run's projects would shift the ten project slots of the consolidated setups.
mariadb --no-defaults -h"$server" -uroot -p'<root-password>' -e "DROP DATABASE IF EXISTS pellebexdb"
dotnet build tests/PririBex.Tests/PririBex.Tests.vbproj -nologo -v q
export MONO_IOMAP=all PRIRIBEX_DB_SERVER="$server"
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
# The runs get a home of their own, so nothing a user's home holds (the program's saved settings,
# the file dialog's folder and recent-files list) carries into them.
export HOME=/tmp/priribex-home
rm -rf "$HOME" && mkdir -p "$HOME"
if [ -z "${DISPLAY:-}" ]; then
  # One virtual display for the whole run, on the first free display number.
  n=90
  while [ -e /tmp/.X$n-lock ] || [ -e /tmp/.X11-unix/X$n ]; do n=$((n + 1)); done
  Xvfb :$n -screen 0 1280x1024x24 >/dev/null 2>&1 &
  xvfb_pid=$!
  trap 'kill $xvfb_pid 2>/dev/null' EXIT
  export DISPLAY=:$n
  sleep 2
fi
log=/tmp/priribex-tests.log
: > "$log"
passed=0 failed=0
for file in tests/PririBex.Tests/*Tests.vb; do
  class=PririBex.Tests.$(basename "$file" .vb)
  run=(timeout 1500 mono "$runner" tests/PririBex.Tests/bin/Debug/net48/PririBex.Tests.dll -noshadow -noappdomain -class "$class")
  count() { grep -o "$1: [0-9]*" /tmp/priribex-class.log | tail -1 | grep -o '[0-9]*' || echo 0; }
  for attempt in 1 2; do
    # A screen test under a virtual display can lose a race with the window system: a class
    # that fails is run once more, and both runs stay in the log.
    "${run[@]}" > /tmp/priribex-class.log 2>&1 || true
    cat /tmp/priribex-class.log >> "$log"
    grep -E '\[FAIL\]|Total:' /tmp/priribex-class.log || echo "$class: no summary (runner ended early)"
    total=$(count Total); bad=$(( $(count Failed) + $(count Errors) ))
    [ "$total" -gt 0 ] && [ "$bad" -eq 0 ] && break
  done
  [ "$total" -gt 0 ] || bad=$(( bad + 1 ))
  passed=$(( passed + total - bad - $(count Skipped) )); failed=$(( failed + bad ))
done
# What each failed test said (its message, before the stack trace), so a short log tail shows it.
awk '/\[FAIL\]/ {n = 12} /Stack Trace:/ {n = 0} n > 0 {print; n--}' "$log"
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
