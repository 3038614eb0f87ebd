#!/usr/bin/env bash
# Builds the site and serves it at http://127.0.0.1:8080/MoneyNet.aspx in the foreground.
# Stopping it (Ctrl+C or a TERM signal) ends both servers.
set -eu
top=$(cd "$(dirname "$0")" && pwd)
dotnet build "$top/src/App.vbproj" -nologo -v quiet
fastcgi-mono-server4 /applications=/:"$top/src" /socket=tcp:127.0.0.1:9000 &
mono=$!
nginx -p "$top/src/" -c "$top/nginx.conf" -e stderr &
web=$!
trap 'kill $mono $web 2>/dev/null; wait' EXIT
trap 'exit 0' INT TERM
wait -n
