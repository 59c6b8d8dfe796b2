#!/usr/bin/env bash
# Installs what the site needs (Debian packages), starts PostgreSQL, creates the database from the schema,
# builds, and starts the site at http://127.0.0.1:8080/ (nginx in front of Mono's FastCGI server).
# Safe to run again. Meant to be sourced or run as root.
set -euo pipefail
root=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
run=/tmp/backend-site

if ! command -v fastcgi-mono-server4 >/dev/null || ! command -v nginx >/dev/null || ! command -v pg_ctlcluster >/dev/null; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete mono-fastcgi-server4 nginx postgresql
fi

# PostgreSQL: the SQL Server stand-in.
version=$(ls /usr/lib/postgresql | sort -n | tail -n 1)
pg_lsclusters -h | grep -q "^$version main" || pg_createcluster "$version" main
pg_ctlcluster "$version" main start 2>/dev/null || pg_ctlcluster "$version" main status >/dev/null
psql_admin() { runuser -u postgres -- psql -v ON_ERROR_STOP=1 -qtAc "$1"; }
[ -n "$(psql_admin "SELECT 1 FROM pg_roles WHERE rolname = 'backend'")" ] || psql_admin "CREATE ROLE backend LOGIN PASSWORD 'backend'"
[ -n "$(psql_admin "SELECT 1 FROM pg_database WHERE datname = 'backend'")" ] || psql_admin "CREATE DATABASE backend OWNER backend"
PGPASSWORD=backend PGOPTIONS=--client-min-messages=warning psql -v ON_ERROR_STOP=1 -q -h 127.0.0.1 -U backend -d backend -f "$root/src/App_Data/schema.sql"

dotnet build "$root/src/App.vbproj" -nologo -v quiet

# The site: stop an earlier one, then Mono's FastCGI server behind nginx.
mkdir -p "$run"
[ -f "$run/nginx.pid" ] && kill "$(cat "$run/nginx.pid")" 2>/dev/null || true
[ -f "$run/mono.pid" ] && kill "$(cat "$run/mono.pid")" 2>/dev/null || true
sleep 1
cat > "$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
  access_log off;
  server {
    listen 127.0.0.1:8080;
    root $root/src;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:9000;
    }
  }
}
CONF
nohup fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:9000 > "$run/mono.log" 2>&1 &
echo $! > "$run/mono.pid"
nginx -c "$run/nginx.conf" -p "$run"
for _ in $(seq 60); do
  curl -s -o /dev/null http://127.0.0.1:8080/login.aspx && break
  sleep 1
done
echo "Site started at http://127.0.0.1:8080/admin/useraccountpolicies/Default.aspx"
