# Settings of the local site; each can be set in the environment before start.sh and stop.sh.
ROOT=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
LAUNDRY_ADDRESS=${LAUNDRY_ADDRESS:-127.0.0.1}      # where nginx serves the site
LAUNDRY_PORT=${LAUNDRY_PORT:-8080}
LAUNDRY_FASTCGI_PORT=${LAUNDRY_FASTCGI_PORT:-9123} # between nginx and fastcgi-mono-server4
LAUNDRY_RUN=${LAUNDRY_RUN:-/tmp/laundry-run}      # database files, logs and pid files
LAUNDRY_DB_PORT=5433                               # as in src/web.config's connection string
PSQL="psql -h 127.0.0.1 -p $LAUNDRY_DB_PORT -U postgres -v ON_ERROR_STOP=1 -q"
