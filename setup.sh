#!/usr/bin/env bash
# Shared by start.sh and tests/run.sh: installs what is missing, starts PostgreSQL, makes the database
# and loads db/schema.sql, builds the app into web/bin, and defines serve, which starts the web server.
set -euo pipefail
ROOT=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
RUN=$ROOT/.run
mkdir -p "$RUN/tmp"

missing=()
for pkg in postgresql-15 mono-complete mono-fastcgi-server4 nginx-light; do
    dpkg -s "$pkg" >/dev/null 2>&1 || missing+=("$pkg")
done
if [ ${#missing[@]} -gt 0 ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${missing[@]}" >/dev/null
fi

# Waits for a server that is starting or stopping, and starts it when none runs.
STARTED_PG=0
for _ in $(seq 30); do
    pg_isready -q && break
    if ! pg_ctlcluster 15 main status >/dev/null 2>&1; then
        pg_ctlcluster 15 main start
        STARTED_PG=1
    fi
    sleep 1
done
as_postgres() { (cd / && su postgres -c "psql -qtAc \"$1\""); }
[ "$(as_postgres "SELECT 1 FROM pg_roles WHERE rolname = 'pharmacy'")" = 1 ] ||
    as_postgres "CREATE ROLE pharmacy LOGIN PASSWORD 'pharmacy'"
[ "$(as_postgres "SELECT 1 FROM pg_database WHERE datname = 'pharmacystore'")" = 1 ] ||
    as_postgres "CREATE DATABASE pharmacystore OWNER pharmacy"
PGPASSWORD=pharmacy PGOPTIONS='-c client_min_messages=warning' \
    psql -q -h 127.0.0.1 -U pharmacy -d pharmacystore -v ON_ERROR_STOP=1 -f "$ROOT/db/schema.sql"

dotnet build "$ROOT/src/App.vbproj" -nologo -v q -clp:ErrorsOnly

# serve PORT FASTCGI_PORT: starts fastcgi-mono-server4 and nginx in the background (pids in SERVER_PIDS)
# and waits until the page answers.
serve() {
    cat > "$RUN/nginx-$1.conf" <<CONF
daemon off;
pid $RUN/nginx-$1.pid;
error_log $RUN/nginx-$1.log;
events {}
http {
    access_log off;
    client_body_temp_path $RUN/tmp/body;
    fastcgi_temp_path $RUN/tmp/fastcgi;
    proxy_temp_path $RUN/tmp/proxy;
    uwsgi_temp_path $RUN/tmp/uwsgi;
    scgi_temp_path $RUN/tmp/scgi;
    server {
        listen 127.0.0.1:$1;
        root $ROOT/web;
        location / {
            fastcgi_pass 127.0.0.1:$2;
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
        }
    }
}
CONF
    fastcgi-mono-server4 /applications=/:"$ROOT/web" /socket=tcp:127.0.0.1:"$2" > "$RUN/fastcgi-$2.log" 2>&1 &
    SERVER_PIDS="$!"
    nginx -e "$RUN/nginx-$1.log" -c "$RUN/nginx-$1.conf" &
    SERVER_PIDS="$SERVER_PIDS $!"
    for _ in $(seq 120); do
        curl -s -o /dev/null -f "http://127.0.0.1:$1/Login.aspx" && return 0
        sleep 1
    done
    echo "the web server did not answer on port $1; see $RUN" >&2
    return 1
}
