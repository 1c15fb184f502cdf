#!/usr/bin/env bash
# Builds the site and serves it on 127.0.0.1:$PORT (default 8080): Debian's fastcgi-mono-server4 runs
# src/ behind nginx. Each run works on a fresh copy of the WsHelpDesk stand-in's seed data, in $RUN_DIR
# (default .run/$PORT), which is also the server's working folder. Ctrl-C stops both.
set -euo pipefail
top=$(cd "$(dirname "$0")" && pwd)
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-$((PORT + 1000))}
RUN_DIR=${RUN_DIR:-$top/.run/$PORT}
site=$top/src

dotnet build "$site/App.vbproj" -nologo -v quiet
mkdir -p "$RUN_DIR"
cp "$top/stubs/WsHelpDesk/WsHelpDesk.seed.xml" "$RUN_DIR/WsHelpDesk.xml"
cat > "$RUN_DIR/nginx.conf" <<CONF
daemon off;
pid $RUN_DIR/nginx.pid;
error_log $RUN_DIR/nginx-error.log;
events {}
http {
    access_log off;
    client_body_temp_path $RUN_DIR/body;
    fastcgi_temp_path $RUN_DIR/fastcgi;
    server {
        listen 127.0.0.1:$PORT;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME $site\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FCGI_PORT;
        }
    }
}
CONF

cd "$RUN_DIR"
trap 'kill $(jobs -p) 2>/dev/null; wait' EXIT
fastcgi-mono-server4 --applications=/:"$site" --socket=tcp:127.0.0.1:"$FCGI_PORT" &
nginx -c "$RUN_DIR/nginx.conf" -p "$RUN_DIR" &
echo "Fund Transfer page: http://127.0.0.1:$PORT/FundTransferV1.aspx"
wait
