#!/usr/bin/env bash
# Builds the page, creates its sample database when it doesn't exist yet, and serves src/ through
# fastcgi-mono-server4 behind nginx on 127.0.0.1:$PORT (8080 by default) until stopped.
set -euo pipefail
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
dotnet build src/App.vbproj -nologo -v quiet
[ -f src/App_Data/App.db ] || cat src/App_Data/schema.sql src/App_Data/sample.sql | sqlite3 src/App_Data/App.db
run=$(mktemp -d)
chmod 755 "$run"
cat > "$run/nginx.conf" <<EOF
daemon off;
pid $run/nginx.pid;
error_log stderr;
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
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_param PATH_INFO "";
      fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
    }
  }
}
EOF
fastcgi-mono-server4 /applications=/:"$PWD/src/" /socket=tcp:127.0.0.1:$FASTCGI_PORT &
trap 'kill $! 2>/dev/null; rm -rf "$run"' EXIT
echo "Open http://127.0.0.1:$PORT/remotesessionlauncher/manuallaunch.aspx?HostID=1&HostName=WEB01&Title=Web%20Server&RemoteConnectionType=RDP&RemoteConnectionPortNumber=3389&RemoteConnectionParameters=&FileTransfer=False&width=1024&height=768&top=0&left=0"
nginx -c "$run/nginx.conf"
