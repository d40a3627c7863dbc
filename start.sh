#!/usr/bin/env bash
# Serves src/ at http://127.0.0.1:8080/shopaid/ through fastcgi-mono-server4 behind nginx.
source "$(dirname "$0")/scripts/setup.sh" mono-fastcgi-server4 nginx-light
dotnet build src

run=$(mktemp -d)
cat > "$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
    access_log off;
    server {
        listen 127.0.0.1:8080;
        location / {
            fastcgi_pass 127.0.0.1:9009;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
CONF
fastcgi-mono-server4 /applications=/shopaid:"$root/src" /socket=tcp:127.0.0.1:9009 &
fastcgi=$!
nginx -c "$run/nginx.conf" &
web=$!
trap 'kill $fastcgi $web 2>/dev/null' EXIT
trap 'exit 0' INT TERM
echo "Serving http://127.0.0.1:8080/shopaid/WebForm1.aspx (Ctrl-C stops)"
wait
