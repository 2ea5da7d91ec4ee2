#!/usr/bin/env bash
# Starts the program on 127.0.0.1: builds it into site/bin, prepares the database (schema, then the
# sample data when empty), starts PostgreSQL, fastcgi-mono-server4 (port CAS_FASTCGI_PORT, 9000)
# and nginx (port CAS_HTTP_PORT, 8080). Runs until Ctrl-C; with --background it returns once the
# site answers, and scripts/stop.sh stops it.
set -euo pipefail
cd "$(dirname "$0")/.."
root=$PWD
http=${CAS_HTTP_PORT:-8080}
fastcgi=${CAS_FASTCGI_PORT:-9000}
bash scripts/install.sh
bash scripts/database.sh --load
dotnet build src/App.vbproj -nologo -v q -o site/bin
dotnet build stubs/SignIn.vbproj -nologo -v q -o site/bin
mkdir -p site/App_Data .run site/jqueryui/js site/jqueryui/css/cupertino site/CSS
# Front-end packages (site/package.json), at the paths the page names.
npm ci --prefix site --no-audit --no-fund --silent
modules=site/node_modules
cp $modules/jquery/dist/jquery.min.js $modules/jquery-ui-dist/jquery-ui.min.js $modules/datejs/lib/date.js site/jqueryui/js/
cp $modules/jquery-datetimepicker/build/jquery.datetimepicker.full.min.js site/jqueryui/js/jquery.datetimepicker.js
cp $modules/jquery-ui-dist/jquery-ui.min.css site/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css
cp -r $modules/jquery-ui-dist/images site/jqueryui/css/cupertino/
cp $modules/jquery-datetimepicker/build/jquery.datetimepicker.min.css site/CSS/jquery.datetimepicker.css
cat > .run/nginx.conf <<CONF
pid $root/.run/nginx.pid;
error_log $root/.run/nginx-error.log;
events {}
http {
    include /etc/nginx/mime.types;
    access_log off;
    client_body_temp_path $root/.run;
    server {
        listen 127.0.0.1:$http;
        root $root/site;
        location ~ ^/(Img|img|CSS|jqueryui)/ { }
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$fastcgi;
        }
    }
}
CONF
bash scripts/stop.sh
export MONO_IOMAP=all
nohup fastcgi-mono-server4 --applications=/:"$root/site" --socket=tcp:127.0.0.1:$fastcgi --printlog=false > .run/fastcgi.log 2>&1 &
echo $! > .run/fastcgi.pid
nginx -c "$root/.run/nginx.conf"
for _ in $(seq 60); do
    curl -sf -o /dev/null "http://127.0.0.1:$http/Login.aspx" && break
    sleep 1
done
echo "Sign in:      http://127.0.0.1:$http/Login.aspx"
echo "The page for the sample patient (after signing in):"
echo "              http://127.0.0.1:$http/NS/IssuetoPatients.aspx?IpNo=IP1001&Pt_No=PT1001&AdmitDate=$(date -d '3 days ago' +%d/%m/%Y)"
echo "From the main menu: http://127.0.0.1:$http/NS/IssuetoPatients.aspx?MenuFrom=MM"
if [ "${1:-}" != --background ]; then
    echo "Ctrl-C stops it (or scripts/stop.sh)."
    trap 'bash scripts/stop.sh; exit 0' INT TERM
    wait "$(cat .run/fastcgi.pid)"
fi
