#!/bin/bash
# Serves the site on 127.0.0.1:PORT (8080 unless given): fastcgi-mono-server4, on PORT+1, behind
# nginx, with stubs/ first on PATH for Mono's VB compiler. DB is the SQLite database (src/App_Data/app.db
# unless given), made from src/App_Data/schema.sql when missing. Build src/App.vbproj first.
# Runs until stopped.
set -e
root=$(cd "$(dirname "$0")" && pwd)
port=${1:-8080}
db=$(realpath "${2:-$root/src/App_Data/app.db}")
[ -f "$db" ] || sqlite3 "$db" < "$root/src/App_Data/schema.sql"
run=$(mktemp -d)
cat > "$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
  access_log off;
  client_body_temp_path $run/body;
  proxy_temp_path $run/proxy;
  fastcgi_temp_path $run/fastcgi;
  uwsgi_temp_path $run/uwsgi;
  scgi_temp_path $run/scgi;
  server {
    listen 127.0.0.1:$port;
    root $root/src;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:$((port + 1));
    }
  }
}
CONF
trap 'kill $(jobs -p) 2>/dev/null; rm -rf "$run"' EXIT
APP_DB=$db PATH=$root/stubs:$PATH fastcgi-mono-server4 /applications=/:$root/src /socket=tcp:127.0.0.1:$((port + 1)) &
nginx -c "$run/nginx.conf" &
wait
