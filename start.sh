#!/usr/bin/env bash
# Builds the web part, starts MariaDB (loading schema and sample when the database is missing,
# or always with --reset), lays out the site and serves it on http://127.0.0.1:8080/default.aspx
# with fastcgi-mono-server4 behind nginx.
set -euo pipefail
cd "$(dirname "$0")"
top=$(pwd)
out=$top/build
site=$out/site

dotnet build src/MarketSurveyTool2011.vbproj -c Release -nologo -v q

if ! mysqladmin ping >/dev/null 2>&1; then
    mkdir -p /run/mysqld && chown mysql /run/mysqld
    (mysqld_safe --user=mysql >/dev/null 2>&1 &)
    for i in $(seq 60); do mysqladmin ping >/dev/null 2>&1 && break; sleep 1; done
fi
if [ "${1:-}" = "--reset" ]; then mysql -e "DROP DATABASE IF EXISTS marketsurvey"; fi
if ! mysql -e "USE marketsurvey" 2>/dev/null; then
    mysql -e "CREATE DATABASE marketsurvey CHARACTER SET utf8mb4"
    mysql marketsurvey < src/marketsurvey.sql
    mysql marketsurvey < stubs/site/sample.sql
fi
mysql -e "CREATE USER IF NOT EXISTS 'survey'@'127.0.0.1' IDENTIFIED BY 'survey'; GRANT ALL ON marketsurvey.* TO 'survey'@'127.0.0.1'"

rm -rf "$site"
mkdir -p "$site/bin" "$site/_CONTROLTEMPLATES/Market_Survey_Tool_2011/Survey_FrontEnd"
cp stubs/site/default.aspx stubs/site/web.config "$site/"
cp src/bin/Release/net48/*.dll "$site/bin/"
cp src/Survey_FrontEndUserControl.ascx "$site/_CONTROLTEMPLATES/Market_Survey_Tool_2011/Survey_FrontEnd/"

[ -f "$out/nginx.pid" ] && kill "$(cat "$out/nginx.pid")" 2>/dev/null || true
pkill -f "fastcgi-mono-server4.exe /applications=/:$site/" || true
sleep 1
cat > "$out/nginx.conf" <<CONF
pid $out/nginx.pid;
error_log $out/nginx-error.log;
events {}
http {
    access_log off;
    server {
        listen 127.0.0.1:8080;
        root $site;
        location / {
            fastcgi_pass 127.0.0.1:9000;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
CONF
nohup fastcgi-mono-server4 /applications=/:$site/ /socket=tcp:127.0.0.1:9000 > "$out/fastcgi.log" 2>&1 &
nginx -c "$out/nginx.conf"
for i in $(seq 120); do
    curl -fs -o /dev/null http://127.0.0.1:8080/default.aspx && break
    sleep 1
done
curl -fs -o /dev/null http://127.0.0.1:8080/default.aspx
echo "Serving http://127.0.0.1:8080/default.aspx"
