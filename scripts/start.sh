#!/usr/bin/env bash
# Starts the Direct Store Issue page on this machine: installs what is missing, starts PostgreSQL
# with the schema and seed loaded once, builds, and serves the site with FastCGI Mono behind nginx.
# PORT (default 8080) is where nginx listens on 127.0.0.1; FCGI_PORT (default 9000) is Mono's.
set -euo pipefail
cd "$(dirname "$0")/.."
ROOT=$PWD
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
RUN=$ROOT/.run
mkdir -p "$RUN"

missing=""
for pair in mono:mono-runtime fastcgi-mono-server4:mono-fastcgi-server4 nginx:nginx \
            pg_ctlcluster:postgresql x86_64-w64-mingw32-windres:binutils-mingw-w64-x86-64; do
    command -v "${pair%%:*}" >/dev/null || missing="$missing ${pair#*:}"
done
if [ -n "$missing" ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing >/dev/null
fi

# PostgreSQL, with the role, the database, the schema and the seed made once.
# A machine restored from a snapshot may keep a stopped server's lock files, whose PIDs another
# process now holds: PostgreSQL would take them as a live server and refuse to start.
[ -n "$(pg_lsclusters -h)" ] || pg_createcluster "$(ls /usr/lib/postgresql | sort -n | tail -n 1)" main >/dev/null
read -r pgver pgcluster pgport pgstatus _ pgdata _ < <(pg_lsclusters -h | head -n 1)
if [ "${pgstatus%%,*}" != online ]; then
    rm -f "/var/run/postgresql/.s.PGSQL.$pgport" "/var/run/postgresql/.s.PGSQL.$pgport.lock" "$pgdata/postmaster.pid"
    pg_ctlcluster "$pgver" "$pgcluster" start </dev/null
fi
sql() { su postgres -c "psql -tAq -c \"$1\""; }
[ "$(sql "SELECT 1 FROM pg_roles WHERE rolname = 'mediware'")" = 1 ] || sql "CREATE ROLE mediware LOGIN PASSWORD 'mediware'"
if [ "$(sql "SELECT 1 FROM pg_database WHERE datname = 'mediware'")" != 1 ]; then
    sql "CREATE DATABASE mediware OWNER mediware"
    PGPASSWORD=mediware psql -h 127.0.0.1 -U mediware -d mediware -v ON_ERROR_STOP=1 -q -f db/schema.sql -f db/seed.sql
fi

dotnet build src/App.vbproj -nologo -v q

# FastCGI Mono serving site/, and nginx passing every request to it.
pkill -f "fastcgi-mono-server4.* /socket=tcp:127.0.0.1:$FCGI_PORT" || true
pkill -f "nginx: master process nginx -c .*/\.run/nginx\.conf" || true
sleep 1
cat > "$RUN/nginx.conf" <<CONF
worker_processes 1;
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events { worker_connections 64; }
http {
    access_log off;
    client_body_temp_path $RUN/body;
    fastcgi_temp_path $RUN/fastcgi;
    server {
        listen 127.0.0.1:$PORT;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME $ROOT/site\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FCGI_PORT;
        }
    }
}
CONF
(cd site && MONO_IOMAP=all exec nohup fastcgi-mono-server4 /applications=/:"$ROOT/site/" /socket=tcp:127.0.0.1:$FCGI_PORT) \
    </dev/null > "$RUN/fastcgi.log" 2>&1 &
nginx -c "$RUN/nginx.conf" </dev/null >/dev/null 2>&1
URL="http://127.0.0.1:$PORT/PharmacyStore/DirectStoreIssue.aspx"
for _ in $(seq 60); do
    curl -sf -o /dev/null "$URL" && break
    sleep 1
done
echo "Direct Store Issue: $URL"
