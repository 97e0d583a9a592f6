#!/usr/bin/env bash
# Starts the site: builds it if needed, then fastcgi-mono-server4 behind nginx on 127.0.0.1.
# Stopping this script (Ctrl+C or a TERM signal) ends both servers.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
set -a; . "$here/site.settings"; set +a
PORT=${SITE_PORT:-$PORT}
FCGI_PORT=${SITE_FCGI_PORT:-$FCGI_PORT}
site="$here/005_ASP/src"
[ -f "$site/bin/App.dll" ] && [ -f "$site/bin/Mvc.dll" ] || bash "$here/build.sh"
run=$(mktemp -d /tmp/ticketdesk-site.XXXXXX)
# nginx workers run as nobody: they must reach the body temp folder inside.
chmod 755 "$run"
cat > "$run/nginx.conf" <<CONF
daemon off;
worker_processes 1;
pid $run/nginx.pid;
error_log $run/error.log;
events { worker_connections 256; }
http {
  access_log off;
  client_body_temp_path $run/body;
  fastcgi_temp_path $run/fastcgi;
  proxy_temp_path $run/proxy;
  uwsgi_temp_path $run/uwsgi;
  scgi_temp_path $run/scgi;
  client_max_body_size 20m;
  server {
    listen 127.0.0.1:$PORT;
    root $site;
    location / {
      fastcgi_pass 127.0.0.1:$FCGI_PORT;
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
    }
  }
}
CONF
fastcgi-mono-server4 /applications=/:"$site" /socket=tcp:127.0.0.1:$FCGI_PORT > "$run/fastcgi.log" 2>&1 &
fcgi=$!
nginx -c "$run/nginx.conf" &
web=$!
stop() { kill $web $fcgi 2>/dev/null; wait $web $fcgi 2>/dev/null; rm -rf "$run"; }
trap 'stop; exit 0' INT TERM
trap stop EXIT
echo "TicketDesk is at http://127.0.0.1:$PORT/ (stop with Ctrl+C)"
wait -n $web $fcgi
