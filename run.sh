#!/usr/bin/env bash
# Sets up and serves the RoleRights page on 127.0.0.1 (MariaDB, Mono's FastCGI server behind nginx).
#   bash run.sh start   serves it and stays in the foreground until stopped (Ctrl+C)
#   bash run.sh test    serves it, runs the tests against it and stops what it started
set -euo pipefail
cd "$(dirname "$0")"
root=$PWD
port=${PORT:-8080}
fcgi_port=$((port + 1))
url="http://127.0.0.1:$port/AdminPanel/RoleRights.aspx"
work=$(mktemp -d)
export DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1 MSBUILDDISABLENODEREUSE=1 DOTNET_CLI_USE_MSBUILD_SERVER=0 UseSharedCompilation=false

packages="mono-devel mono-fastcgi-server4 nginx-light mariadb-server unixodbc odbc-mariadb llvm curl"
missing=$(for p in $packages; do dpkg -s "$p" >/dev/null 2>&1 || echo "$p"; done)
if [ -n "$missing" ]; then
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q $missing
fi

pids=()
db_started=
stop() {
    for pid in "${pids[@]}"; do kill "$pid" 2>/dev/null || true; done
    [ -z "$db_started" ] || mysqladmin shutdown 2>/dev/null || true
    wait 2>/dev/null || true
    rm -rf "$work"
}
trap stop EXIT
trap 'exit 130' INT TERM

wait_for() {
    for _ in $(seq 120); do "$@" >/dev/null 2>&1 && return 0; sleep 1; done
    echo "timed out waiting for: $*" >&2
    return 1
}

# MariaDB, with the schema and sample data loaded into a fresh database.
if ! mysqladmin ping >/dev/null 2>&1; then
    mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
    mysqld_safe >"$work/mysqld.log" 2>&1 &
    db_started=1
    wait_for mysqladmin ping
fi
mysql -e "DROP DATABASE IF EXISTS rolerights; CREATE DATABASE rolerights;
    CREATE USER IF NOT EXISTS 'rolerights'@'localhost' IDENTIFIED BY 'rolerights';
    GRANT ALL ON rolerights.* TO 'rolerights'@'localhost';"
mysql rolerights <src/App_Data/rolerights.sql

dotnet build src/App.vbproj -nologo -v q

# The site: src/ is the application's root, src/bin holds App.dll.
fastcgi-mono-server4 /applications=/:"$root/src/" /socket=tcp:127.0.0.1:$fcgi_port >"$work/fcgi.log" 2>&1 &
pids+=($!)
cat >"$work/nginx.conf" <<CONF
daemon off;
pid $work/nginx.pid;
error_log $work/nginx-error.log;
events {}
http {
    access_log off;
    client_body_temp_path $work;
    server {
        listen 127.0.0.1:$port;
        location / {
            root $root/src;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$fcgi_port;
        }
    }
}
CONF
nginx -c "$work/nginx.conf" -p "$work" &
pids+=($!)
wait_for curl -sf "http://127.0.0.1:$port/AdminPanel/login.aspx"

case "${1:-start}" in
    start)
        echo "Serving $url (sign in as admin / admin); Ctrl+C stops it."
        wait "${pids[0]}"
        ;;
    test)
        SITE_URL="http://127.0.0.1:$port" dotnet test tests/RoleRights.Tests.vbproj -nologo
        ;;
    *)
        echo "usage: bash run.sh [start|test]" >&2
        exit 2
        ;;
esac
