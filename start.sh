#!/bin/sh
# Starts MariaDB if it is not running, loads the schema, builds the page, and serves src/
# through fastcgi-mono-server4 behind nginx on 127.0.0.1:8080, both in the background.
set -e
cd "$(dirname "$0")"
ROOT=$(pwd)
mkdir -p run

if ! mysqladmin ping >/dev/null 2>&1; then
  service mariadb start >/dev/null
fi
mysql < schema.sql

dotnet build src/App.vbproj -nologo -v q

[ -f run/host.pid ] && kill "$(cat run/host.pid)" 2>/dev/null || true
[ -f run/nginx.pid ] && kill "$(cat run/nginx.pid)" 2>/dev/null || true
sleep 1

# The basket file that Add writes lands in run/, the host's working directory.
cd run
nohup fastcgi-mono-server4 --applications=/:"$ROOT/src" --socket=tcp:127.0.0.1:9001 >host.log 2>&1 &
echo $! >host.pid
cd "$ROOT"

cat >run/nginx.conf <<CONF
pid $ROOT/run/nginx.pid;
error_log $ROOT/run/nginx.log;
events {}
http {
  access_log off;
  server {
    listen 127.0.0.1:8080;
    root $ROOT/src;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_param PATH_INFO "";
      fastcgi_pass 127.0.0.1:9001;
    }
  }
}
CONF
nginx -p "$ROOT/run" -c "$ROOT/run/nginx.conf"

# The first request compiles the page: wait for it.
for i in $(seq 60); do curl -sf -o /dev/null http://127.0.0.1:8080/SelContacteHR.aspx && break; sleep 2; done
echo "http://127.0.0.1:8080/SelContacteHR.aspx"
