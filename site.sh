#!/usr/bin/env bash
# Builds the site, prepares its PostgreSQL database and serves it through FastCGI and nginx on 127.0.0.1.
#   ./site.sh start   serves the site until stopped with Ctrl+C
#   ./site.sh test    runs the tests against the served site, prints "N passed, N failed", then stops it
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9080}
export SITE_URL="http://127.0.0.1:$PORT" SITE_ROOT="$ROOT/src"
export PGPASSWORD=iphome PGOPTIONS=--client-min-messages=warning
RUN=$(mktemp -d)
trap 'kill $(jobs -p) 2>/dev/null; wait 2>/dev/null; rm -rf "$RUN"' EXIT

sql() { psql -h 127.0.0.1 -U iphome -d iphome -q -v ON_ERROR_STOP=1 "$@"; }

(cd src && npm install --no-audit --no-fund --silent)
dotnet build src/App.vbproj -nologo -v:q

pg_ctlcluster 15 main status >/dev/null 2>&1 || pg_ctlcluster 15 main start
as_postgres() { runuser -u postgres -- psql -tAc "$1"; }
[ "$(as_postgres "SELECT 1 FROM pg_roles WHERE rolname = 'iphome'")" = 1 ] || as_postgres "CREATE ROLE iphome LOGIN PASSWORD 'iphome'"
[ "$(as_postgres "SELECT 1 FROM pg_database WHERE datname = 'iphome'")" = 1 ] || as_postgres "CREATE DATABASE iphome OWNER iphome"
sql -f src/App_Data/schema.sql

cat > "$RUN/nginx.conf" <<EOF
daemon off;
pid $RUN/nginx.pid;
error_log $RUN/nginx.log;
events {}
http {
    access_log off;
    client_body_temp_path $RUN/body;
    fastcgi_temp_path $RUN/fastcgi;
    server {
        listen 127.0.0.1:$PORT;
        root $ROOT/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$FCGI_PORT;
        }
    }
}
EOF
MONO_IOMAP=all fastcgi-mono-server4 --applications=/:"$ROOT/src/" --socket=tcp:127.0.0.1:$FCGI_PORT > "$RUN/fastcgi.log" 2>&1 &
nginx -p "$RUN" -e "$RUN/nginx.log" -c "$RUN/nginx.conf" &
for i in $(seq 60); do curl -s -o /dev/null "$SITE_URL/SignIn.ashx" && break; sleep 1; done

if [ "${1:-}" = start ]; then
    echo "Open $SITE_URL/IP/Default.aspx"
    wait
    exit
fi

sql -f tests/data.sql
set +e
dotnet test tests/Tests.vbproj -nologo | tee "$RUN/test.log"
status=${PIPESTATUS[0]}
sed -n 's/.*Failed: *\([0-9]*\), Passed: *\([0-9]*\).*/\2 passed, \1 failed/p' "$RUN/test.log" | tail -1
exit $status
