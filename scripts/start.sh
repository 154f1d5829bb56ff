#!/usr/bin/env bash
# Installs what is missing, builds, starts PostgreSQL (creating and seeding the database the first
# time), fastcgi-mono-server4 and nginx, and waits until the site answers.
set -euo pipefail
source "$(dirname "$0")/settings.sh"

packages="mono-complete mono-fastcgi-server4 nginx-light postgresql curl"
if ! dpkg -s $packages >/dev/null 2>&1; then
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q --no-install-recommends $packages
fi
(cd "$ROOT/src" && npm install --no-audit --no-fund --loglevel=error)
dotnet build "$ROOT/src/App.vbproj" -nologo -v:q
dotnet build "$ROOT/stubs/Stubs.vbproj" -nologo -v:q

mkdir -p "$LAUNDRY_RUN"
chmod 755 "$LAUNDRY_RUN"
pgbin=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
pgdata="$LAUNDRY_RUN/pgdata"
if [ ! -d "$pgdata" ]; then
    install -d -o postgres -g postgres "$pgdata"
    runuser -u postgres -- "$pgbin/initdb" -D "$pgdata" --auth=trust -U postgres >/dev/null
fi
if ! runuser -u postgres -- "$pgbin/pg_ctl" -D "$pgdata" status >/dev/null 2>&1; then
    runuser -u postgres -- "$pgbin/pg_ctl" -D "$pgdata" -w -l "$pgdata/server.log" \
        -o "-p $LAUNDRY_DB_PORT -h 127.0.0.1 -k $pgdata" start >/dev/null
fi
if [ -z "$($PSQL -d postgres -tAc "SELECT 1 FROM pg_database WHERE datname = 'laundry'")" ]; then
    $PSQL -d postgres -c "CREATE DATABASE laundry"
    $PSQL -d laundry -f "$ROOT/db/schema.sql" -f "$ROOT/db/seed.sql"
fi

if ! { [ -f "$LAUNDRY_RUN/fastcgi.pid" ] && kill -0 "$(cat "$LAUNDRY_RUN/fastcgi.pid")" 2>/dev/null; }; then
    nohup fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:127.0.0.1:$LAUNDRY_FASTCGI_PORT \
        > "$LAUNDRY_RUN/fastcgi.log" 2>&1 &
    echo $! > "$LAUNDRY_RUN/fastcgi.pid"
fi

cat > "$LAUNDRY_RUN/nginx.conf" <<CONF
pid $LAUNDRY_RUN/nginx.pid;
error_log $LAUNDRY_RUN/nginx-error.log;
events {}
http {
    access_log off;
    client_body_temp_path $LAUNDRY_RUN/nginx-body;
    fastcgi_temp_path $LAUNDRY_RUN/nginx-fastcgi;
    server {
        listen $LAUNDRY_ADDRESS:$LAUNDRY_PORT;
        root $ROOT/src;
        location = / { return 302 /SignIn.aspx; }
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$LAUNDRY_FASTCGI_PORT;
        }
    }
}
CONF
if [ -f "$LAUNDRY_RUN/nginx.pid" ] && kill -0 "$(cat "$LAUNDRY_RUN/nginx.pid")" 2>/dev/null; then
    nginx -c "$LAUNDRY_RUN/nginx.conf" -s reload
else
    nginx -c "$LAUNDRY_RUN/nginx.conf"
fi

for _ in $(seq 1 120); do
    if curl -sf -o /dev/null "http://$LAUNDRY_ADDRESS:$LAUNDRY_PORT/SignIn.aspx"; then
        echo "The site is at http://$LAUNDRY_ADDRESS:$LAUNDRY_PORT/"
        exit 0
    fi
    sleep 1
done
echo "The site did not answer; see $LAUNDRY_RUN/fastcgi.log" >&2
exit 1
