#!/usr/bin/env bash
# Builds the site, makes its database from the shipped schema when it has none, and serves it with
# fastcgi-mono-server4 behind nginx on 127.0.0.1:$PORT (8080 unless set) until it is interrupted.
# SITE names another site root (the tests' copy with a fresh database); NO_BUILD=1 skips the build.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
site=${SITE:-$here/src}
port=${PORT:-8080}
fastcgi_port=${FASTCGI_PORT:-$((port + 1))}

[ -n "${NO_BUILD:-}" ] || dotnet build "$here/src/App.vbproj" -nologo -v:q
mkdir -p "$site/App_Data"
[ -f "$site/App_Data/Hospital.db" ] || sqlite3 "$site/App_Data/Hospital.db" < "$here/src/App_Data/Schema.sql"

run=$(mktemp -d)
chmod 755 "$run"
cat > "$run/nginx.conf" <<EOF
daemon off;
worker_processes 1;
pid $run/nginx.pid;
error_log $run/error.log;
events { worker_connections 64; }
http {
    access_log off;
    client_body_temp_path $run/body;
    fastcgi_temp_path $run/fastcgi;
    proxy_temp_path $run/proxy;
    uwsgi_temp_path $run/uwsgi;
    scgi_temp_path $run/scgi;
    server {
        listen 127.0.0.1:$port;
        root $site;
        location / {
            fastcgi_pass 127.0.0.1:$fastcgi_port;
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
        }
    }
}
EOF

fastcgi-mono-server4 /applications=/:"$site" /socket=tcp:127.0.0.1:$fastcgi_port > "$run/fastcgi.log" 2>&1 &
fastcgi=$!
nginx -c "$run/nginx.conf" -p "$run" &
web=$!
trap 'kill $web $fastcgi 2>/dev/null; wait 2>/dev/null; rm -rf "$run"' EXIT
trap 'exit 0' INT TERM
echo "Drug Marking is served at http://127.0.0.1:$port/NS/NursesDrugMaring.aspx?IpNo=<admission>&Pt_No=<patient>"
wait
