#!/bin/bash
# Builds src/ and serves it as the web application on http://127.0.0.1:$PORT (8080 by default):
# fastcgi-mono-server4 runs the application and nginx passes every request to it over FastCGI.
# With no arguments it serves until stopped; with a command it serves while that command runs
# and exits with its status. Either way it stops what it started.
set -e
root="$(cd "$(dirname "$0")" && pwd)"
port="${PORT:-8080}"
fastcgi_port=9000
dotnet build "$root/src/AutoCompleteBindingProblem.vbproj" -nologo -v quiet
run="$(mktemp -d)"
trap 'kill $(jobs -p) 2>/dev/null; wait; rm -rf "$run"' EXIT
cat > "$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
    access_log off;
    client_body_temp_path $run;
    server {
        listen 127.0.0.1:$port;
        root $root/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$fastcgi_port;
        }
    }
}
CONF
export PATH="$root/stubs:$PATH" MONO_IOMAP=all
fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:$fastcgi_port &
nginx -p "$run" -c "$run/nginx.conf" -g 'daemon off;' &
for i in $(seq 60); do curl -sf -o /dev/null "http://127.0.0.1:$port/ValbeLix/Definition.aspx" && break; sleep 1; done
echo "Serving http://127.0.0.1:$port/ValbeLix/Definition.aspx"
if [ $# -gt 0 ]; then "$@"; else wait; fi
