#!/usr/bin/env bash
# Builds the site and serves it on 127.0.0.1:$PORT (default 8080) through fastcgi-mono-server4 behind
# nginx, on $FASTCGI_PORT (default 9000), until Ctrl-C.
#   ./site.sh        build and serve
#   ./site.sh test   build, serve, run the tests against the site, stop
set -eu
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
root=$PWD/src
run=$PWD/.run
mkdir -p "$run"
dotnet build src/App.vbproj

cat > "$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
    access_log $run/nginx-access.log;
    client_body_temp_path $run/client_body;
    fastcgi_temp_path $run/fastcgi;
    server {
        listen 127.0.0.1:$PORT;
        root $root;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
        }
    }
}
CONF

fastcgi-mono-server4 /applications=/:"$root" /socket=tcp:127.0.0.1:$FASTCGI_PORT > "$run/fastcgi.log" 2>&1 &
nginx -p "$run" -c "$run/nginx.conf" &
trap 'kill $(jobs -p) 2> /dev/null' EXIT
trap 'exit 130' INT TERM

site=http://127.0.0.1:$PORT
echo "The site: $site/SignIn.ashx?UserId=101&CustomerId=1&AccountId=9001&OrgElementId=7"
if [ "${1:-}" = test ]; then
    # The first request compiles the master page and the theme, so it may take long.
    for i in $(seq 120); do
        curl -fsL -o /dev/null "$site/SignIn.ashx?UserId=101&CustomerId=1&AccountId=1&OrgElementId=1" && break
        sleep 1
    done
    SITE_URL=$site dotnet test tests/App.Tests/App.Tests.vbproj
else
    wait
fi
