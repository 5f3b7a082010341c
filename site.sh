#!/usr/bin/env bash
# Builds the site and serves it on 127.0.0.1: nginx in front of fastcgi-mono-server4.
#   ./site.sh start [PORT]   serves until Ctrl-C (PORT, else $PORT, else 8080; FastCGI uses PORT+1)
#   ./site.sh test [PORT]    starts the site, runs the tests against it, then stops it
set -eu
cd "$(dirname "$0")"
root=$PWD
run=$root/.run
port=${2:-${PORT:-8080}}
url=http://127.0.0.1:$port/StopPaymentRequest.aspx

start() {
    dotnet build src/App.vbproj -nologo -v q
    mkdir -p "$run"
    sed -e "s#@PORT@#$port#; s#@FASTCGI_PORT@#$((port + 1))#; s#@ROOT@#$root/src#; s#@RUN@#$run#" \
        host/nginx.conf > "$run/nginx.conf"
    fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:$((port + 1)) > "$run/fastcgi.log" 2>&1 &
    fastcgi=$!
    nginx -c "$run/nginx.conf" -g 'daemon off;' &
    web=$!
    trap 'kill $fastcgi $web 2>/dev/null; wait' EXIT INT TERM
    for _ in $(seq 120); do
        curl -fs -o /dev/null "$url" && break
        sleep 1
    done
    echo "$url"
}

case "${1:-}" in
    start) start; wait ;;
    test) start; SITE_URL=$url dotnet test tests/Tests.vbproj ;;
    *) echo "usage: $0 start|test [PORT]" >&2; exit 2 ;;
esac
