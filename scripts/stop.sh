#!/usr/bin/env bash
# Stops what start.sh started.
source "$(dirname "$0")/settings.sh"
[ -f "$LAUNDRY_RUN/nginx.pid" ] && nginx -c "$LAUNDRY_RUN/nginx.conf" -s stop 2>/dev/null
[ -f "$LAUNDRY_RUN/fastcgi.pid" ] && kill "$(cat "$LAUNDRY_RUN/fastcgi.pid")" 2>/dev/null && rm -f "$LAUNDRY_RUN/fastcgi.pid"
pgbin=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
runuser -u postgres -- "$pgbin/pg_ctl" -D "$LAUNDRY_RUN/pgdata" -m fast stop >/dev/null 2>&1
exit 0
