#!/bin/bash
# Installs what is missing, starts MariaDB and loads the schema and the seed rows, builds the site
# into src/bin and serves it at http://127.0.0.1:8080/ (fastcgi-mono-server4 behind nginx).
set -e
cd "$(dirname "$0")"
ROOT=$PWD
RUN=$ROOT/.run
mkdir -p "$RUN"

if ! command -v fastcgi-mono-server4 >/dev/null || ! command -v nginx >/dev/null || ! command -v mariadbd >/dev/null; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete mono-fastcgi-server4 nginx-light mariadb-server
fi

mariadb-admin ping >/dev/null 2>&1 || service mariadb start
mariadb < db/schema.sql
mariadb < stubs/accounts.sql

dotnet build src/App.vbproj

# A new App.dll is not always picked up by a running host: start it anew.
pkill -f fastcgi-mono-server4 || true
[ -f "$RUN/nginx.pid" ] && nginx -c "$RUN/nginx.conf" -s stop 2>/dev/null || true
cat > "$RUN/nginx.conf" <<CONF
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events {}
http {
    access_log off;
    client_body_temp_path $RUN;
    fastcgi_temp_path $RUN;
    server {
        listen 127.0.0.1:8080;
        root $ROOT/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:9000;
        }
    }
}
CONF
nohup fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:127.0.0.1:9000 >"$RUN/mono.log" 2>&1 &
sleep 1
nginx -c "$RUN/nginx.conf"

# The first request compiles the master page and the theme.
for i in $(seq 60); do
    curl -s -o /dev/null -f http://127.0.0.1:8080/MoneyTransfer.aspx && break
    sleep 2
done
echo "Serving http://127.0.0.1:8080/ - open http://127.0.0.1:8080/SignIn.ashx?CustomerId=1 first."
