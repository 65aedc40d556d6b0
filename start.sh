#!/bin/sh
# Builds the page, prepares PostgreSQL (role, database and schema where missing) and serves the
# page with fastcgi-mono-server4 behind nginx on 127.0.0.1, in the background. Run as root.
# PORT (8080 unless set) is nginx's port, FASTCGI_PORT (9000 unless set) the one between them.
# A second run while the page is up rebuilds it and leaves the running servers as they are.
set -e
cd "$(dirname "$0")"
ROOT=$(pwd)
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
RUN=$ROOT/.run
mkdir -p "$RUN"

dotnet build src/App.vbproj -nologo -v q

pg_ctlcluster 15 main start >/dev/null 2>&1 || true
su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname = 'cas'\"" | grep -q 1 ||
    su postgres -c "psql -qc \"CREATE ROLE cas LOGIN PASSWORD 'cas'\""
su postgres -c "psql -tAc \"SELECT 1 FROM pg_database WHERE datname = 'cas'\"" | grep -q 1 ||
    su postgres -c "createdb -O cas cas"
PGPASSWORD=cas PGOPTIONS=--client-min-messages=warning psql -h localhost -U cas -d cas -q -v ON_ERROR_STOP=1 -f db/schema.sql

if ! kill -0 "$(cat "$RUN/fastcgi.pid" 2>/dev/null)" 2>/dev/null; then
    nohup fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:127.0.0.1:"$FASTCGI_PORT" \
        >"$RUN/fastcgi.log" 2>&1 &
    echo $! >"$RUN/fastcgi.pid"
fi

cat >"$RUN/nginx.conf" <<CONF
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events {}
http {
    access_log $RUN/nginx-access.log;
    client_body_temp_path $RUN/client_body;
    fastcgi_temp_path $RUN/fastcgi_temp;
    proxy_temp_path $RUN/proxy_temp;
    uwsgi_temp_path $RUN/uwsgi_temp;
    scgi_temp_path $RUN/scgi_temp;
    include /etc/nginx/mime.types;
    server {
        listen 127.0.0.1:$PORT;
        root $ROOT/src;
        # The stand-in for the outside date-picker script.
        location /stubs/ { alias $ROOT/stubs/; }
        location / {
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
CONF
if kill -0 "$(cat "$RUN/nginx.pid" 2>/dev/null)" 2>/dev/null; then
    nginx -c "$RUN/nginx.conf" -e "$RUN/nginx-error.log" -s reload
else
    nginx -c "$RUN/nginx.conf" -e "$RUN/nginx-error.log"
fi

URL=http://127.0.0.1:$PORT/IP/PatientBillingInfoChange.aspx
for i in $(seq 60); do
    curl -sf -o /dev/null "$URL" && break
    sleep 1
done
echo "$URL"
