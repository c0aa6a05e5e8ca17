#!/usr/bin/env bash
# Starts the program: PostgreSQL, fastcgi-mono-server4 and nginx on 127.0.0.1:8080. Ctrl-C stops what it started.
source "$(dirname "$0")/setup.sh"
stop() {
    kill $SERVER_PIDS 2>/dev/null || true
    wait 2>/dev/null || true
    [ "$STARTED_PG" = 1 ] && pg_ctlcluster 15 main stop
    exit 0
}
trap stop INT TERM
serve 8080 9000
echo "Open http://127.0.0.1:8080/Login.aspx (Ctrl-C stops)"
wait
