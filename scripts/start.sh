#!/usr/bin/env bash
# Builds the page and serves it: fastcgi-mono-server4 runs src/ as the web root behind nginx,
# both on 127.0.0.1. PORT (default 8080) is nginx's port. scripts/stop.sh ends both.
set -euo pipefail
cd "$(dirname "$0")/.."
root=$(pwd)
port=${PORT:-8080}
run=${RUN_DIR:-/tmp/procedure-refund-site}
mkdir -p "$run"
"$root/scripts/stop.sh" >/dev/null 2>&1 || true

dotnet build src/App.vbproj -nologo -v q

setsid fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:9001 >"$run/fastcgi.log" 2>&1 < /dev/null &
echo $! > "$run/fastcgi.pid"

cat > "$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
    include /etc/nginx/mime.types;
    access_log off;
    client_body_temp_path $run/body;
    fastcgi_temp_path $run/fastcgi;
    proxy_temp_path $run/proxy;
    uwsgi_temp_path $run/uwsgi;
    scgi_temp_path $run/scgi;
    server {
        listen 127.0.0.1:$port;
        root $root/src;
        location /javascript/ { alias /usr/share/javascript/; }
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:9001;
        }
    }
}
CONF
setsid nginx -c "$run/nginx.conf" -p "$run" >"$run/nginx.log" 2>&1 < /dev/null &
echo $! > "$run/nginx-main.pid"

for i in $(seq 1 60); do
    code=$(curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$port/SignIn.aspx" || true)
    [ "$code" = 302 ] && break
    sleep 1
done
echo "Sign in : http://127.0.0.1:$port/SignIn.aspx?UserCode=admin&CACounterCode=C1&hoCode=H1"
echo "Page    : http://127.0.0.1:$port/Casualty/CAProcedureBillRefund.aspx"
