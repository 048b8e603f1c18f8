#!/bin/bash
# Starts the clinic web site: MariaDB (src/Clinic/db/start-db.sh), the site under
# fastcgi-mono-server4 and nginx in front of it, all on 127.0.0.1; prints the URL.
# Run logs and pid files go under /tmp/clinic-web-host. Run it again to restart the site.
set -e
HERE="$(cd "$(dirname "$0")" && pwd)"
SITE="$HERE/src/Clinic"
RUN=/tmp/clinic-web-host
PORT=8088
FCGI=127.0.0.1:9088

need=""
command -v mono >/dev/null || need="$need mono-complete"
command -v fastcgi-mono-server4 >/dev/null || need="$need mono-fastcgi-server4"
command -v nginx >/dev/null || need="$need nginx-light"
command -v curl >/dev/null || need="$need curl"
command -v mariadbd >/dev/null || need="$need mariadb-server"
for p in libmono-system-web-mvc3.0-cil libmono-system-web-razor2.0-cil libmono-system-web-webpages2.0-cil \
         libmono-system-web-webpages-razor2.0-cil libmono-microsoft-web-infrastructure1.0-cil; do
  dpkg -s $p >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  export DEBIAN_FRONTEND=noninteractive
  apt-get update -qq || true
  apt-get install -y -qq $need >/dev/null
fi

bash "$SITE/db/start-db.sh"
dotnet build "$SITE/Clinic.csproj" -nologo -v q >/dev/null

mkdir -p "$RUN"
for f in "$RUN/fastcgi.pid" "$RUN/nginx.pid"; do
  if [ -f "$f" ]; then
    pid="$(cat "$f")"; kill "$pid" 2>/dev/null || true; rm -f "$f"
    for i in $(seq 50); do kill -0 "$pid" 2>/dev/null || break; sleep 0.2; done
  fi
done

MONO_IOMAP=all nohup fastcgi-mono-server4 --applications=/:"$SITE" --socket=tcp:$FCGI \
  >"$RUN/fastcgi.log" 2>&1 &
echo $! >"$RUN/fastcgi.pid"

cat >"$RUN/nginx.conf" <<CONF
daemon off;
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events { worker_connections 64; }
http {
  access_log $RUN/nginx-access.log;
  client_body_temp_path $RUN/client_body;
  fastcgi_temp_path $RUN/fastcgi_temp;
  proxy_temp_path $RUN/proxy_temp;
  client_max_body_size 20m;
  server {
    listen 127.0.0.1:$PORT;
    root $SITE;
    location / {
      fastcgi_pass $FCGI;
      include /etc/nginx/fastcgi_params;
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_param PATH_INFO "";
    }
  }
}
CONF
nohup nginx -c "$RUN/nginx.conf" >"$RUN/nginx.log" 2>&1 &

for i in $(seq 60); do
  [ "$(curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$PORT/")" = 200 ] && break
  sleep 1
done
echo "Clinic web site: http://127.0.0.1:$PORT/"
