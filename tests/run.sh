#!/usr/bin/env bash
# The test command (README): installs what is missing, starts PostgreSQL with the tests' own
# database (zalravio_test, beside the example's, same cluster), builds, and runs the xunit tests
# with Mono under Xvfb. Ends with one line "N passed, N failed"; exits non-zero on any failure.
set -uo pipefail
ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
cd "$ROOT"
export ZALRAVIO_INI="$ROOT/tests/zalravio.ini" MONO_IOMAP=all
OUT=/tmp/zalravio-test
mkdir -p "$OUT/tmp"

fail() { echo "$1"; echo "0 passed, 1 failed"; exit 1; }

bash setup.sh || fail "setup.sh failed"
bash db/pg.sh start || fail "PostgreSQL did not start"

if ! dotnet build -v q -nologo tests/tests.vbproj -o "$OUT/bin" > "$OUT/build.log" 2>&1; then
    grep -E "error|rror\(s\)" "$OUT/build.log" || cat "$OUT/build.log"
    fail "build failed"
fi

RUNNER="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
# TMPDIR keeps the controls' error log (clsErrorLog, in the temp folder) apart from the example's.
run() {
    TMPDIR="$OUT/tmp" xvfb-run -a -s "-screen 0 1280x1024x24" mono "$RUNNER" "$OUT/bin/tests.dll" -noshadow "$@" 2>&1 | tee "$OUT/xunit.log"
    return "${PIPESTATUS[0]}"
}
run "$@"; rc=$?
# xvfb-run now and then fails to open its display right after another one: try once more.
if ! grep -q "Total: [0-9]*, Errors:" "$OUT/xunit.log" && grep -qiE "xvfb|display" "$OUT/xunit.log"; then
    sleep 2; run "$@"; rc=$?
fi

# xunit's summary: "   tests  Total: 27, Errors: 0, Failed: 1, Skipped: 0, Time: 3.9s"
summary="$(grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+" "$OUT/xunit.log" | tail -n 1)"
[ -n "$summary" ] || fail "no xunit summary"
num() { sed -E "s/.*$1: ([0-9]+).*/\1/" <<< "$summary"; }
total="$(num Total)" errors="$(num Errors)" failed="$(num Failed)" skipped="$(num Skipped)"
passed=$((total - failed - skipped))
failed=$((failed + errors))
if [ "$skipped" -gt 0 ]; then echo "$passed passed, $failed failed, $skipped skipped"; else echo "$passed passed, $failed failed"; fi
[ "$rc" -eq 0 ] && [ "$failed" -eq 0 ] && [ "$total" -gt 0 ]
