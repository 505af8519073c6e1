#!/usr/bin/env bash
# Starts the Request Types page at http://127.0.0.1:8080/CRM/CRMRequestTypes.aspx: installs what is
# missing, starts PostgreSQL and applies the schema, builds, then serves src/ with
# fastcgi-mono-server4 behind nginx, in the background. `./start.sh stop` stops the site.
set -euo pipefail
cd "$(dirname "$0")"
root=$PWD
run=$root/.run
mkdir -p "$run"

for pidfile in "$run"/*.pid; do
    [ -f "$pidfile" ] && kill "$(cat "$pidfile")" 2>/dev/null || true
    rm -f "$pidfile"
done
[ "${1:-}" = stop ] && exit 0

missing=()
for package in mono-devel mono-fastcgi-server4 nginx-light postgresql binutils-mingw-w64-x86-64 curl; do
    dpkg -s "$package" >/dev/null 2>&1 || missing+=("$package")
done
if [ ${#missing[@]} -gt 0 ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${missing[@]}" >/dev/null
fi
(cd src && npm install --no-audit --no-fund --silent)

service postgresql start >/dev/null
as_postgres() { su postgres -c "psql -v ON_ERROR_STOP=1 -tAc \"$1\""; }
[ "$(as_postgres "SELECT 1 FROM pg_roles WHERE rolname = 'crm'")" = 1 ] || as_postgres "CREATE ROLE crm LOGIN PASSWORD 'crm'"
[ "$(as_postgres "SELECT 1 FROM pg_database WHERE datname = 'crm'")" = 1 ] || as_postgres "CREATE DATABASE crm OWNER crm"
PGPASSWORD=crm PGOPTIONS=--client-min-messages=warning psql -q -h 127.0.0.1 -U crm -d crm -v ON_ERROR_STOP=1 -f src/App_Data/schema.sql

dotnet build src/App.vbproj -nologo -v quiet

cat > "$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/nginx-error.log;
daemon off;
events {}
http {
    access_log off;
    client_body_temp_path $run/body;
    fastcgi_temp_path $run/fastcgi;
    server {
        listen 127.0.0.1:8080;
        root $root/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:9123;
        }
    }
}
CONF
nohup fastcgi-mono-server4 /applications=/:"$root/src/" /socket=tcp:127.0.0.1:9123 > "$run/mono.log" 2>&1 &
echo $! > "$run/mono.pid"
nohup nginx -c "$run/nginx.conf" > "$run/nginx.log" 2>&1 &

url=http://127.0.0.1:8080/CRM/CRMRequestTypes.aspx
for _ in $(seq 60); do
    curl -sf -o /dev/null "$url" && { echo "Serving $url"; exit 0; }
    sleep 1
done
echo "The site did not answer; see $run/mono.log" >&2
exit 1
