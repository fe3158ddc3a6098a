#!/usr/bin/env bash
# Builds the site, makes its database from App_Data/schema.sql when there is none, and serves the site folder
# (src, or the folder given) with fastcgi-mono-server4 behind nginx on 127.0.0.1:$PORT (8080). Ctrl-C stops it.
set -e
root=$(cd "$(dirname "$0")" && pwd)
site=$(cd "${1:-$root/src}" && pwd)
port=${PORT:-8080}
dotnet build "$root/src" -nologo -v q
[ -f "$site/App_Data/outpatient.db" ] || sqlite3 "$site/App_Data/outpatient.db" < "$site/App_Data/schema.sql"
run=$(mktemp -d)
cat > "$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
    access_log off;
    server {
        listen 127.0.0.1:$port;
        root $site;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_index Default.aspx;
            fastcgi_pass 127.0.0.1:$((port + 1000));
        }
    }
}
CONF
trap 'kill $(jobs -p) 2>/dev/null; wait; rm -rf "$run"' EXIT
trap exit INT TERM
fastcgi-mono-server4 /applications=/:"$site" /socket=tcp:127.0.0.1:$((port + 1000)) &
nginx -c "$run/nginx.conf" &
echo "Serving http://127.0.0.1:$port/"
wait
