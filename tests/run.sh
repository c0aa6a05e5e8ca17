#!/usr/bin/env bash
# Builds, starts a web server of its own on 127.0.0.1:8089, runs the tests against it and stops it.
# Prints "N passed, N failed" and exits non-zero on any failure.
source "$(dirname "$0")/../setup.sh"
trap 'kill $SERVER_PIDS 2>/dev/null || true' EXIT
serve 8089 9009
set +e
APP_URL=http://127.0.0.1:8089 dotnet test "$ROOT/tests/Tests.vbproj" -nologo --logger "trx;LogFileName=$RUN/tests.trx" | tee "$RUN/tests.log"
status=${PIPESTATUS[0]}
passed=$(grep -o 'passed="[0-9]*"' "$RUN/tests.trx" | head -1 | tr -dc 0-9)
failed=$(grep -o 'failed="[0-9]*"' "$RUN/tests.trx" | head -1 | tr -dc 0-9)
echo "${passed:-0} passed, ${failed:-0} failed"
[ "$status" = 0 ] && [ "${passed:-0}" -gt 0 ]
