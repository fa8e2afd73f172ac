#!/bin/bash
# Starts the ShipperService host: fastcgi-mono-server4 (the ASP.NET server) behind nginx, both
# on 127.0.0.1 only. Each application below is copied with its build output (bin/) into
# run/host/<name>/, where the service writes its ShipperService.config and the admin page may
# rewrite web.config.
#   host/start.sh          build, copy and start; prints the addresses
#   host/start.sh stop     stop the two servers started here
# HOST_PORT (default 8080) is nginx's port, FCGI_PORT (default 9000) the fastcgi server's.
set -e
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
RUN="$ROOT/run/host"
PORT="${HOST_PORT:-8080}"
FCGI="${FCGI_PORT:-9000}"

stop() {
    for p in fastcgi nginx; do
        if [ -f "$RUN/$p.pid" ]; then
            pid="$(cat "$RUN/$p.pid")"
            kill "$pid" 2>/dev/null || true
            # The fastcgi server may outlive TERM.
            for i in 1 2 3 4 5; do kill -0 "$pid" 2>/dev/null || break; sleep 1; done
            kill -9 "$pid" 2>/dev/null || true
            rm -f "$RUN/$p.pid"
        fi
    done
}

if [ "$1" = "stop" ]; then stop; exit 0; fi
stop
mkdir -p "$RUN/tmp"
APPS=""

# add_app <virtual path> <folder with the site files> <project whose build output is the bin/>
#         [folders with more site files]
add_app() {
    local vpath="$1" site="$2" project="$3" extra
    local dir="$RUN${vpath}"
    if ! dotnet build "$project" -nologo -v q >/dev/null; then
        echo "$vpath left out: $project does not build" >&2
        return 0
    fi
    rm -rf "$dir"
    mkdir -p "$dir/bin"
    for extra in "${@:4}"; do cp -r "$extra/." "$dir/"; done
    cp -r "$site/." "$dir/"
    cp "$(dirname "$project")"/bin/Debug/net48/*.dll "$dir/bin/"
    # The service address the admin page calls (ShipperServiceAccess) points at this host.
    sed -i "s#@SERVICE_HOST@#127.0.0.1:$PORT#g" "$dir/web.config"
    APPS="$APPS${APPS:+,}$vpath:$dir"
}

# The ShipperService of each store adapter, with the admin page (host/admin). The BVC5 service is
# installed in the store's site, as a BVC5 install runs it: one application with the store
# stand-in (stubs/Bvc5Store: webservices3.asmx, and BVSoftware.Bvc5.Core, which the service loads
# by name for the store information), so the two see one store.
add_app /bvc5 "$ROOT/host/bvc5" "$ROOT/stubs/Bvc5Store/Bvc5Store.vbproj" "$ROOT/host/admin" "$ROOT/stubs/Bvc5Store/site"
add_app /bvc2004 "$ROOT/host/bvc2004" "$ROOT/GaldeVan.ShipperService.BVC2004/src/GaldeVan.ShipperService.BVC2004.vbproj" "$ROOT/host/admin"
add_app /storefront7 "$ROOT/host/storefront7" "$ROOT/GaldeVan.ShipperService.StoreFront7/src/GaldeVan.ShipperService.StoreFront7.vbproj" "$ROOT/host/admin"

cat > "$RUN/nginx.conf" <<NGINX
worker_processes 1;
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events { worker_connections 64; }
http {
    access_log $RUN/nginx-access.log;
    client_body_temp_path $RUN/tmp/body;
    fastcgi_temp_path $RUN/tmp/fastcgi;
    proxy_temp_path $RUN/tmp/proxy;
    uwsgi_temp_path $RUN/tmp/uwsgi;
    scgi_temp_path $RUN/tmp/scgi;
    server {
        listen 127.0.0.1:$PORT;
        server_name 127.0.0.1;
        location / {
            root $RUN;
            fastcgi_pass 127.0.0.1:$FCGI;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
NGINX

cd "$RUN"
nohup fastcgi-mono-server4 --applications="$APPS" --socket=tcp:127.0.0.1:$FCGI \
    --logfile="$RUN/fastcgi.log" --loglevels=Standard > "$RUN/fastcgi.out" 2>&1 &
echo $! > "$RUN/fastcgi.pid"
nginx -c "$RUN/nginx.conf"
# Wait until the fastcgi server takes connections.
for i in $(seq 1 60); do
    (exec 3<>"/dev/tcp/127.0.0.1/$FCGI") 2>/dev/null && break
    sleep 1
done
echo "ShipperService host on http://127.0.0.1:$PORT/ (applications: $APPS)"
