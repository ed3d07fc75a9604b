#!/usr/bin/env bash
# Builds the site, creates its database from src/App_Data/emr.sql where missing (always with
# --fresh-db), and serves it on 127.0.0.1:8080: fastcgi-mono-server4 behind nginx.
set -e
cd "$(dirname "$0")"
root=$PWD
mkdir -p .run
[ -f .run/fastcgi.pid ] && kill "$(cat .run/fastcgi.pid)" 2>/dev/null || true
[ -f .run/nginx.pid ] && kill "$(cat .run/nginx.pid)" 2>/dev/null || true
sleep 1
dotnet build src/App.vbproj -nologo -v q
[ "$1" = "--fresh-db" ] && rm -f src/App_Data/emr.db
[ -f src/App_Data/emr.db ] || sqlite3 src/App_Data/emr.db < src/App_Data/emr.sql
MONO_IOMAP=all nohup fastcgi-mono-server4 /applications=/:"$root/src/" /socket=tcp:127.0.0.1:9000 > .run/fastcgi.log 2>&1 &
echo $! > .run/fastcgi.pid
nginx -p "$root/.run/" -c "$root/host/nginx.conf"
for i in $(seq 60); do
  curl -sf -o /dev/null http://127.0.0.1:8080/signin.axd && break
  sleep 1
done
echo "Sign in, then the sample in-patient page opens:"
echo "http://127.0.0.1:8080/signin.axd?UserCode=U001&HoCode=H01&ReturnUrl=%2FEMR%2FEMRDynamicComplaintsEntry.aspx%3FPageType%3DCOMPLAINTS%26DoCode%3DD001%26Pt_No%3DP001%26OPIP%3DIP%26IpNo%3D5001%26Title%3DComplaints"
