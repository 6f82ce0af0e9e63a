#!/usr/bin/env bash
# Installs and prepares what the site and its tests need, on a new machine too: Debian's Mono, its FastCGI
# server, nginx and PostgreSQL; jQuery and jQuery UI from npm, copied into the site; the theatre database
# (role, database, schema); and the build of the site.
set -euo pipefail
cd "$(dirname "$0")/.."

missing=""
for package in mono-complete mono-fastcgi-server4 nginx postgresql curl; do
    dpkg -s "$package" >/dev/null 2>&1 || missing="$missing $package"
done
if [ -n "$missing" ]; then
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q $missing
fi

npm ci --no-audit --no-fund --silent
mkdir -p src/jqueryui/js src/jqueryui/css/cupertino
cp node_modules/jquery/dist/jquery.min.js src/jqueryui/js/
# jquery-ui.js opens with a CommonJS require of jquery, which a browser does not have.
tail -n +2 node_modules/jquery-ui/jquery-ui.js > src/jqueryui/js/jquery-ui.js
cp node_modules/jquery-ui/themes/cupertino/jquery-ui.css src/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css
cp -r node_modules/jquery-ui/themes/cupertino/images src/jqueryui/css/cupertino/

version=$(ls /etc/postgresql | sort -n | tail -n 1)
pg_ctlcluster "$version" main start 2>/dev/null || pg_ctlcluster "$version" main status >/dev/null
as_postgres() { su postgres -c "psql -q -tAc \"$1\""; }
[ "$(as_postgres "SELECT 1 FROM pg_roles WHERE rolname = 'theatre'")" = 1 ] ||
    as_postgres "CREATE ROLE theatre LOGIN PASSWORD 'theatre'"
[ "$(as_postgres "SELECT 1 FROM pg_database WHERE datname = 'theatre'")" = 1 ] ||
    as_postgres "CREATE DATABASE theatre OWNER theatre"
PGPASSWORD=theatre psql -q -h localhost -U theatre -d theatre -v ON_ERROR_STOP=1 -f db/schema.sql

dotnet build src/App.vbproj -nologo -v:q
