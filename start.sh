#!/usr/bin/env bash
# Builds the site and starts it on this machine: PostgreSQL (database "pharmacy" with db/schema.sql
# and db/sample.sql), mono-fastcgi-server4 running the site root src/, and nginx in front of it on
# http://127.0.0.1:$PORT/. Settings: PORT (8080), FASTCGI_PORT (9000), RUN_DIR (/tmp/pharmacy-store).
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
RUN_DIR=${RUN_DIR:-/tmp/pharmacy-store}
mkdir -p "$RUN_DIR" src/App_Data

(cd src && npm install --no-audit --no-fund --silent && dotnet build -nologo -v q App.vbproj)

# PostgreSQL: start the cluster, create the role and the database when missing, load the schema.
PG_VERSION=$(ls /etc/postgresql | sort -n | tail -1)
pg_ctlcluster "$PG_VERSION" main start 2>/dev/null || true
for i in $(seq 60); do su postgres -c "pg_isready -q -h 127.0.0.1" && break; sleep 0.5; done
su postgres -c "psql -q -tc \"SELECT 1 FROM pg_roles WHERE rolname = 'pharmacy'\"" | grep -q 1 ||
    su postgres -c "psql -q -c \"CREATE ROLE pharmacy LOGIN PASSWORD 'pharmacy'\""
su postgres -c "psql -q -tc \"SELECT 1 FROM pg_database WHERE datname = 'pharmacy'\"" | grep -q 1 ||
    su postgres -c "createdb -O pharmacy pharmacy"
for sql in db/schema.sql db/sample.sql; do
    PGPASSWORD=pharmacy PGOPTIONS="--client-min-messages=warning" psql -q -h 127.0.0.1 -U pharmacy -d pharmacy -v ON_ERROR_STOP=1 -f "$sql"
done

# The host: mono-fastcgi-server4 behind nginx (stands in for IIS).
for pidfile in "$RUN_DIR/fastcgi.pid" "$RUN_DIR/nginx.pid"; do
    [ -f "$pidfile" ] && kill "$(cat "$pidfile")" 2>/dev/null || true
done
sleep 1
nohup fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:127.0.0.1:$FASTCGI_PORT \
    > "$RUN_DIR/fastcgi.log" 2>&1 &
echo $! > "$RUN_DIR/fastcgi.pid"
cat > "$RUN_DIR/nginx.conf" <<CONF
pid $RUN_DIR/nginx.pid;
error_log $RUN_DIR/nginx-error.log;
events {}
http {
    access_log off;
    include /etc/nginx/mime.types;
    server {
        listen 127.0.0.1:$PORT;
        root $ROOT/src;
        location ~* ^/img/(.+)$ { alias $ROOT/src/Img/\$1; }
        location ~ ^/node_modules/ { }
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
        }
    }
}
CONF
nginx -c "$RUN_DIR/nginx.conf" -p "$RUN_DIR"
for i in $(seq 120); do
    curl -sf -o /dev/null "http://127.0.0.1:$PORT/SignIn.aspx" && break
    sleep 1
done
echo "Started: http://127.0.0.1:$PORT/PharmacyStore/PurchaseOrderMarking.aspx (sign in at /SignIn.aspx)"
