#!/usr/bin/env bash
# Serves the Physiotherapy Requests page on this machine: a PostgreSQL cluster of its own, the
# build, fastcgi-mono-server4 on src/ and nginx on 127.0.0.1:$PORT.
# With a command after it (./start.sh dotnet test tests), runs that command while all is up;
# without one, serves until stopped. It stops what it started when it ends.
set -euo pipefail
cd "$(dirname "$0")"
export PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9080}
PGDATA=${PGDATA:-/tmp/physio-db}
RUN=/tmp/physio-$PORT
PG=/usr/lib/postgresql/15/bin
PGPORT=5499 # as in src/Web.config
SITE=$PWD/src
pids=()

stop() {
    kill "${pids[@]}" 2>/dev/null || true
    runuser -u postgres -- $PG/pg_ctl -D "$PGDATA" -m fast stop >/dev/null 2>&1 || true
}
trap stop EXIT

if [ ! -f "$PGDATA/PG_VERSION" ]; then
    install -d -o postgres "$PGDATA"
    runuser -u postgres -- $PG/initdb -D "$PGDATA" -U postgres --auth=trust >/dev/null
    fresh=1
fi
runuser -u postgres -- $PG/pg_ctl -D "$PGDATA" -l "$PGDATA/server.log" -w start \
    -o "-p $PGPORT -k /tmp -c listen_addresses=127.0.0.1" >/dev/null
if [ -n "${fresh:-}" ]; then
    psql -q -h 127.0.0.1 -p $PGPORT -U postgres -c "CREATE DATABASE physio"
    psql -q -h 127.0.0.1 -p $PGPORT -U postgres -d physio -v ON_ERROR_STOP=1 < db/schema.sql
fi

dotnet build src/App.vbproj -nologo -v q

rm -rf "$RUN" && mkdir -p "$RUN"
cat > "$RUN/nginx.conf" <<CONF
daemon off;
pid $RUN/nginx.pid;
error_log $RUN/error.log;
events {}
http {
    include /etc/nginx/mime.types;
    access_log off;
    client_body_temp_path $RUN/body;
    fastcgi_temp_path $RUN/fastcgi;
    proxy_temp_path $RUN/proxy;
    uwsgi_temp_path $RUN/uwsgi;
    scgi_temp_path $RUN/scgi;
    server {
        listen 127.0.0.1:$PORT;
        root $SITE;
        location /jqueryui/ { alias /usr/share/javascript/; }
        location /jqueryui/css/cupertino/ { alias /usr/share/javascript/jquery-ui-themes/cupertino/; }
        location = /jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css {
            alias /usr/share/javascript/jquery-ui-themes/cupertino/jquery-ui.css;
        }
        location / {
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
        }
    }
}
CONF
fastcgi-mono-server4 /applications=/:"$SITE" /socket=tcp:127.0.0.1:$FASTCGI_PORT > "$RUN/mono.log" 2>&1 &
pids+=($!)
nginx -c "$RUN/nginx.conf" &
pids+=($!)
for _ in $(seq 120); do
    curl -sf -o /dev/null "http://127.0.0.1:$PORT/SignIn.ashx" && break
    sleep 1
done
echo "Serving http://127.0.0.1:$PORT/Physiotherapy/PhysiotherapyRequests.aspx"

if [ $# -gt 0 ]; then
    "$@"
else
    wait
fi
