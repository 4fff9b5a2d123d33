#!/usr/bin/env bash
# Builds and starts the kiosk site on http://127.0.0.1:8080: PostgreSQL, fastcgi-mono-server4 and nginx.
# Run as root. `bash start.sh stop` stops what it started.
set -e
cd "$(dirname "$0")"
root=$(pwd)
mkdir -p run

stop() {
    [ -f run/nginx.pid ] && nginx -p "$root/" -c conf/nginx.conf -s stop 2>/dev/null || true
    [ -f run/mono.pid ] && kill "$(cat run/mono.pid)" 2>/dev/null || true
    rm -f run/mono.pid
}
if [ "$1" = stop ]; then
    stop
    service postgresql stop >/dev/null
    exit 0
fi

missing=""
for package in mono-complete mono-fastcgi-server4 nginx-light postgresql curl openssl; do
    dpkg -s "$package" >/dev/null 2>&1 || missing="$missing $package"
done
if [ -n "$missing" ]; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends $missing
fi
(cd src && npm install --no-audit --no-fund)
dotnet build src/App.vbproj

service postgresql start
if [ -z "$(su postgres -c "psql -tAc \"SELECT 1 FROM pg_database WHERE datname = 'kiosk'\"")" ]; then
    su postgres -c "psql -c \"CREATE ROLE kiosk LOGIN PASSWORD 'kiosk'\" -c 'CREATE DATABASE kiosk OWNER kiosk'"
    PGPASSWORD=kiosk psql -h 127.0.0.1 -U kiosk -d kiosk -v ON_ERROR_STOP=1 -f db/schema.sql
fi

stop
setsid fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:9000 >run/mono.log 2>&1 &
echo $! >run/mono.pid
nginx -p "$root/" -c conf/nginx.conf

# The verification code of user ADM1, hospital 01 (see README).
key=$(printf A | md5sum | cut -c1-32)
code=$(printf ADM101 | openssl enc -des-ede3 -K "$key${key:0:16}" -base64 -A | sed 's/+/%2B/g; s/\//%2F/g; s/=/%3D/g')
url="http://127.0.0.1:8080/TV/TVPharmacyBilling.aspx?verificationcode=$code&phcname=Main%20Pharmacy&OUCode=PH01"
for attempt in $(seq 60); do
    curl -sf -o /dev/null "$url" && { echo "Kiosk: $url"; exit 0; }
    sleep 1
done
echo "The site did not answer; see run/mono.log and run/nginx-error.log" >&2
exit 1
