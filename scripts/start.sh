#!/bin/bash
# Builds the site and starts it: PostgreSQL with db/schema.sql, Mono's FastCGI server and nginx,
# all on 127.0.0.1. Settings: SITE_PORT (8080), FCGI_PORT (9000), RUN_DIR (pids and logs).
set -e
cd "$(dirname "$0")/.."
ROOT=$PWD
SITE_PORT=${SITE_PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
RUN_DIR=${RUN_DIR:-/tmp/bloodbank-site}

(cd src && npm ci --no-audit --no-fund && dotnet build)

# The database that web.config names, on Debian's PostgreSQL cluster.
PG_VERSION=$(ls /usr/lib/postgresql | sort -n | tail -1)
pg_ctlcluster "$PG_VERSION" main start || [ $? -eq 2 ]
(cd / && runuser -u postgres -- psql -tAc "SELECT 1 FROM pg_roles WHERE rolname = 'bloodbank'" | grep -q 1 ||
    runuser -u postgres -- psql -qc "CREATE ROLE bloodbank LOGIN PASSWORD 'bloodbank'")
(cd / && runuser -u postgres -- psql -tAc "SELECT 1 FROM pg_database WHERE datname = 'bloodbank'" | grep -q 1 ||
    runuser -u postgres -- createdb -O bloodbank bloodbank)
PGPASSWORD=bloodbank psql -q -h 127.0.0.1 -U bloodbank -d bloodbank -v ON_ERROR_STOP=1 -f db/schema.sql

# A site started before by this script is stopped first.
mkdir -p "$RUN_DIR"
for pidfile in "$RUN_DIR/fastcgi.pid" "$RUN_DIR/nginx.pid"; do
    [ -f "$pidfile" ] && kill "$(cat "$pidfile")" 2>/dev/null && sleep 1
    rm -f "$pidfile"
done

fastcgi-mono-server4 /applications=/:"$ROOT/src/" /socket=tcp:127.0.0.1:"$FCGI_PORT" > "$RUN_DIR/fastcgi.log" 2>&1 &
echo $! > "$RUN_DIR/fastcgi.pid"
sed -e "s#@RUN_DIR@#$RUN_DIR#g" -e "s#@SITE_ROOT@#$ROOT/src#g" -e "s#@SITE_PORT@#$SITE_PORT#g" \
    -e "s#@FCGI_PORT@#$FCGI_PORT#g" scripts/nginx.conf > "$RUN_DIR/nginx.conf"
nginx -e "$RUN_DIR/nginx-error.log" -c "$RUN_DIR/nginx.conf"

URL="http://127.0.0.1:$SITE_PORT/BloodBank/BloodBankInfoforNS.aspx"
for i in $(seq 60); do
    curl -sf -o /dev/null "$URL" && break
    sleep 1
done
curl -sf -o /dev/null "$URL"
echo "$URL?pt_no=P1001"
