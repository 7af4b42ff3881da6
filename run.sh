#!/usr/bin/env bash
# bash run.sh start : install what is missing, start PostgreSQL, load the schema and the stand-in data,
#                     build, start fastcgi-mono-server4 and nginx on 127.0.0.1 and print the page's address.
# bash run.sh test  : the same start, then every test; the services are stopped afterwards.
# bash run.sh stop  : stop the page's host (PostgreSQL keeps running).
set -euo pipefail
top=$(cd "$(dirname "$0")" && pwd)
run="$top/run"
port=${INDENT_PORT:-8090}
fcgi_port=${INDENT_FCGI_PORT:-9090}
export PGPASSWORD=indent

install() {
    local missing=0
    for cmd in mono fastcgi-mono-server4 nginx pg_ctlcluster x86_64-w64-mingw32-windres; do
        command -v "$cmd" >/dev/null || missing=1
    done
    if [ "$missing" = 1 ]; then
        apt-get update
        DEBIAN_FRONTEND=noninteractive apt-get install -y mono-devel mono-fastcgi-server4 nginx-light postgresql binutils-mingw-w64-x86-64
    fi
}

database() {
    pg_ctlcluster 15 main status >/dev/null 2>&1 || pg_ctlcluster 15 main start
    su postgres -c "psql -q -tc \"SELECT 1 FROM pg_roles WHERE rolname = 'indent'\"" | grep -q 1 ||
        su postgres -c "psql -q -c \"CREATE ROLE indent LOGIN PASSWORD 'indent'\""
    su postgres -c "psql -q -tc \"SELECT 1 FROM pg_database WHERE datname = 'indent'\"" | grep -q 1 ||
        su postgres -c "psql -q -c 'CREATE DATABASE indent OWNER indent'"
    # The schema and the stand-in data are loaded once; later starts keep what was saved.
    psql -q -h 127.0.0.1 -U indent -d indent -tc "SELECT to_regclass('indentmast')" | grep -q indentmast ||
        cat "$top/src/schema.sql" "$top/stubs/data.sql" | psql -q -h 127.0.0.1 -U indent -d indent -v ON_ERROR_STOP=1 >/dev/null
}

stop() {
    [ -f "$run/nginx.pid" ] && kill "$(cat "$run/nginx.pid")" 2>/dev/null || true
    [ -f "$run/fastcgi.pid" ] && kill "$(cat "$run/fastcgi.pid")" 2>/dev/null || true
    rm -f "$run/nginx.pid" "$run/fastcgi.pid"
}

start() {
    install
    database
    dotnet build "$top/src/App.vbproj" -nologo -v q
    stop
    mkdir -p "$run/tmp"
    cat > "$run/nginx.conf" <<EOF
daemon on;
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events { worker_connections 64; }
http {
    access_log off;
    client_body_temp_path $run/tmp; fastcgi_temp_path $run/tmp; proxy_temp_path $run/tmp;
    server {
        listen 127.0.0.1:$port;
        root $top/web;
        location / {
            fastcgi_pass 127.0.0.1:$fcgi_port;
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
        }
    }
}
EOF
    nohup fastcgi-mono-server4 /applications=/:"$top/web" /socket=tcp:127.0.0.1:$fcgi_port > "$run/fastcgi.log" 2>&1 &
    echo $! > "$run/fastcgi.pid"
    nginx -c "$run/nginx.conf"
    for _ in $(seq 60); do
        curl -sf -o /dev/null "http://127.0.0.1:$port/Login.aspx" && break
        sleep 1
    done
    echo "Indent Preparation: http://127.0.0.1:$port/PharmacyStore/IndentPreparation2.aspx (sign in as U1, store ST1, hospital H1)"
}

case "${1:-start}" in
    start) start ;;
    stop) stop ;;
    test)
        start
        trap stop EXIT
        INDENT_URL="http://127.0.0.1:$port" dotnet test "$top/tests/Tests.vbproj" -nologo
        ;;
    *) echo "usage: bash run.sh start|test|stop" >&2; exit 2 ;;
esac
