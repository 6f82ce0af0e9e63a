#!/usr/bin/env bash
# Starts the site at http://127.0.0.1:$PORT/Theatre/ResourceApprovalMarking.aspx (PORT is 8087 unless set):
# sets up and builds (scripts/setup.sh), then runs fastcgi-mono-server4 behind nginx, both in the background.
# Run again to restart.
set -euo pipefail
cd "$(dirname "$0")/.."
PORT="${PORT:-8087}"
bash scripts/setup.sh

run="$PWD/run"
mkdir -p "$run"
[ -f "$run/nginx.pid" ] && nginx -p "$run" -c "$run/nginx.conf" -s stop 2>/dev/null || true
[ -f "$run/mono.pid" ] && kill "$(cat "$run/mono.pid")" 2>/dev/null || true
sleep 1
rm -f "$run/mono.sock"

sed -e "s|@PORT@|$PORT|" -e "s|@ROOT@|$PWD/src|" -e "s|@RUN@|$run|" host/nginx.conf > "$run/nginx.conf"
nohup fastcgi-mono-server4 --applications=/:"$PWD/src" --socket=unix:"$run/mono.sock" > "$run/mono.log" 2>&1 &
echo $! > "$run/mono.pid"
nginx -p "$run" -c "$run/nginx.conf"

for _ in $(seq 120); do
    curl -fs -o /dev/null "http://127.0.0.1:$PORT/SignIn.ashx" && break
    sleep 1
done
curl -fs -o /dev/null "http://127.0.0.1:$PORT/SignIn.ashx"
echo "http://127.0.0.1:$PORT" > "$run/url"
echo "Site: http://127.0.0.1:$PORT/Theatre/ResourceApprovalMarking.aspx"
