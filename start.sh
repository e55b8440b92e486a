#!/usr/bin/env bash
# Builds the site and serves src/ on http://127.0.0.1:8080: fastcgi-mono-server4 behind nginx, each with its own
# pid, log and temp paths; the database is made from src/App_Data/schema.sql when it is missing. Ctrl-C stops both.
# The tests set SITE (a copy of the built src/), PORT and NO_BUILD=1.
set -eu
cd "$(dirname "$0")"
[ -n "${NO_BUILD:-}" ] || { dotnet build src/App.vbproj && dotnet build stubs/SignIn.vbproj; }
site=$(realpath "${SITE:-src}")
port=${PORT:-8080}
run=$(mktemp -d)
[ -f "$site/App_Data/CAS.db" ] || sqlite3 "$site/App_Data/CAS.db" < "$site/App_Data/schema.sql"
cat > "$run/nginx.conf" <<CONF
daemon off;
master_process off;
pid $run/nginx.pid;
error_log $run/nginx.log;
events {}
http {
    access_log off;
    client_body_temp_path $run/body;
    fastcgi_temp_path $run/fastcgi;
    proxy_temp_path $run/proxy;
    scgi_temp_path $run/scgi;
    uwsgi_temp_path $run/uwsgi;
    server {
        listen 127.0.0.1:$port;
        root $site;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass unix:$run/fastcgi.sock;
        }
    }
}
CONF
fastcgi-mono-server4 /applications=/:"$site" /socket=unix /filename="$run/fastcgi.sock" /logfile="$run/fastcgi.log" &
fastcgi=$!
nginx -c "$run/nginx.conf" -p "$run" &
web=$!
trap 'kill $fastcgi $web 2>/dev/null; wait; rm -rf "$run"' EXIT
trap 'exit 0' INT TERM
echo "Serving $site on http://127.0.0.1:$port/ (sign in: http://127.0.0.1:$port/SignIn.aspx?UserCode=1); Ctrl-C stops."
wait
