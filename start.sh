#!/usr/bin/env bash
# Builds the site, starts PostgreSQL with the schema and its sample data, and serves src/ with
# fastcgi-mono-server4 behind nginx on http://127.0.0.1:8080/. Needs the Debian packages in README.md.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
run="$root/.run"
mkdir -p "$run"

dotnet build "$root/src/sammcontroles.vbproj" -nologo -v q
dotnet build "$root/stubs/stubs.vbproj" -nologo -v q

version=$(ls /etc/postgresql | sort -n | tail -1)
pg_ctlcluster "$version" main status >/dev/null || pg_ctlcluster "$version" main start
runuser -u postgres -- psql -qtAc "select 1 from pg_roles where rolname='samm'" | grep -q 1 ||
    runuser -u postgres -- psql -qc "create role samm login password 'samm'"
runuser -u postgres -- psql -qtAc "select 1 from pg_database where datname='samm'" | grep -q 1 ||
    runuser -u postgres -- psql -qc "create database samm owner samm"
PGPASSWORD=samm psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U samm -d samm -f "$root/db/samm.sql"

pkill -f fastcgi-mono-server4 || true
pkill -f "/.run/nginx.conf" || true
while pgrep -f "fastcgi-mono-server4|/.run/nginx.conf" >/dev/null; do sleep 1; done
cat > "$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
    access_log $run/nginx-access.log;
    server {
        listen 127.0.0.1:8080;
        root $root/src;
        location / {
            fastcgi_pass 127.0.0.1:9000;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
CONF
nohup fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:9000 >"$run/fastcgi.log" 2>&1 &
sleep 1
nginx -c "$run/nginx.conf"

# The first request compiles the pages; wait for a signed-in default.aspx.
for i in $(seq 1 90); do
    code=$(curl -s -o /dev/null -w '%{http_code}' -L -c "$run/cookies" -b "$run/cookies" \
        "http://127.0.0.1:8080/ingreso.ashx?usuario=1&empresa=E1" || true)
    [ "$code" = 200 ] && { echo "serving http://127.0.0.1:8080/"; exit 0; }
    sleep 2
done
echo "the site did not answer; see $run/fastcgi.log" >&2
exit 1
