#!/usr/bin/env bash
# Starts the program: PostgreSQL with the stand-in database, fastcgi-mono-server4 and nginx.
set -euo pipefail
source "$(dirname "$0")/env.sh"
cd "$ROOT"
"$ROOT/scripts/build.sh"
mkdir -p "$RUN/nginx-tmp"
chmod 755 "$RUN"
pg() { runuser -u postgres -- "$@"; }
if [ ! -d "$RUN/pg" ]; then
    install -d -o postgres -g postgres "$RUN/pg"
    pg "$PGBIN/initdb" -D "$RUN/pg/data" -U postgres --auth=trust -E UTF8 --locale=C.UTF-8 >/dev/null
    NEW=1
fi
pg "$PGBIN/pg_ctl" -D "$RUN/pg/data" -l "$RUN/pg/log" -w \
    -o "-p $PONTO_PGPORT -c listen_addresses=127.0.0.1 -c unix_socket_directories=$RUN/pg" start >/dev/null
if [ -n "${NEW:-}" ]; then
    psql() { runuser -u postgres -- /usr/bin/psql -h "$RUN/pg" -p "$PONTO_PGPORT" -q -v ON_ERROR_STOP=1 "$@"; }
    psql -U postgres -c "CREATE ROLE ponto LOGIN PASSWORD 'ponto'" -c "CREATE DATABASE \"Ponto\" OWNER ponto"
    for f in stubs/sqlserver/schema.sql stubs/sqlserver/functions.sql; do
        psql -U ponto -d Ponto -f - < "$f"
    done
fi
sed -e "s|@RUN@|$RUN|g" -e "s|@PORT@|$PONTO_PORT|g" -e "s|@FCGIPORT@|$FCGI_PORT|g" host/nginx.conf > "$RUN/nginx.conf"
setsid fastcgi-mono-server4 /applications=/:"$SITE" /socket=tcp:127.0.0.1:$FCGI_PORT \
    /logfile="$RUN/fastcgi.log" /printlog=false > "$RUN/fastcgi.out" 2>&1 < /dev/null &
echo $! > "$RUN/fastcgi.pid"
nginx -e "$RUN/nginx-error.log" -c "$RUN/nginx.conf"
for i in $(seq 1 120); do
    code=$(curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$PONTO_PORT/Login.aspx" || true)
    [ "$code" != "000" ] && [ "$code" != "502" ] && break
    sleep 1
done
echo "http://127.0.0.1:$PONTO_PORT/Login.aspx"
