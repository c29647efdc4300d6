#!/usr/bin/env bash
# Builds the site and serves src/ on 127.0.0.1:$PORT (default 8080): fastcgi-mono-server4 runs the
# application, nginx hands it every request. `./run.sh` serves until stopped; `./run.sh test` runs the
# tests against it. Either way it stops what it started when it ends.
set -eu
cd "$(dirname "$0")"
export PORT=${PORT:-8080}
dotnet build src/App.vbproj -nologo -v q
run=$(mktemp -d)
sed -e "s|@PORT@|$PORT|; s|@RUN@|$run|" nginx.conf > "$run/nginx.conf"
fastcgi-mono-server4 --applications=/:"$PWD/src" --socket=unix --filename="$run/fastcgi.sock" --printlog --loglevels=Error &
fastcgi=$!
nginx -c "$run/nginx.conf" &
nginx=$!
trap 'kill $fastcgi $nginx; rm -rf "$run"' EXIT
curl -sf -o /dev/null --retry 60 --retry-delay 1 --retry-connrefused "http://127.0.0.1:$PORT/signin.axd"
echo "Serving on http://127.0.0.1:$PORT/"
if [ "${1:-}" = test ]; then dotnet test tests; else wait; fi
