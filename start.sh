#!/bin/bash
# Builds the site and serves src/ on 127.0.0.1:$PORT (8080 unless set) with nginx and fastcgi-mono-server4,
# in the foreground; both stop when this script ends.
set -e
cd "$(dirname "$0")"
PORT=${PORT:-8080}
dotnet build src/App.vbproj -nologo -v q
run=$(mktemp -d)
trap 'kill $(jobs -p) 2>/dev/null; rm -rf "$run"' EXIT
cat > "$run/nginx.conf" <<CONF
user root;
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
  access_log off;
  client_body_temp_path $run/body;
  fastcgi_temp_path $run/fastcgi;
  server {
    listen 127.0.0.1:$PORT;
    root $PWD/src;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass unix:$run/mono.sock;
    }
  }
}
CONF
PATH="$PWD/stubs:$PATH" MONO_IOMAP=all fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=unix:"$run/mono.sock" &
nginx -c "$run/nginx.conf" -g 'daemon off;' &
wait
