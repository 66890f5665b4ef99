#!/usr/bin/env bash
# Builds VipLoungeAdm and starts it on http://127.0.0.1:8080/: MariaDB with db/VipLoungeAdm.sql loaded
# afresh, the SQL Server stand-in (stubs/sqlserver) on 127.0.0.1:1433, fastcgi-mono-server4 and nginx.
# What already runs is left running, so a second start does not fail.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
logs=/tmp/viplounge
mkdir -p "$logs"
up() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
wait_port() { for _ in $(seq 1 120); do up "$1" && return 0; sleep 0.5; done; echo "port $1 did not open" >&2; return 1; }

dotnet build "$root/src/VipLoungeAdm.vbproj" -nologo -v q
dotnet build "$root/stubs/sqlserver/sqlserver.vbproj" -nologo -v q -o "$root/stubs/sqlserver/bin/out"

# Database: MariaDB, loaded afresh from db/VipLoungeAdm.sql
if ! mariadb-admin ping >/dev/null 2>&1; then
    mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
    (setsid mariadbd-safe >"$logs/mariadb.log" 2>&1 &)
    for _ in $(seq 1 60); do mariadb-admin ping >/dev/null 2>&1 && break; sleep 0.5; done
fi
mariadb < "$root/db/VipLoungeAdm.sql"

# request.vb's connection strings name dbserver.example: it is this machine
grep -q "dbserver.example" /etc/hosts || echo "127.0.0.1 dbserver.example" >> /etc/hosts

if ! up 1433; then
    (setsid dotnet "$root/stubs/sqlserver/bin/out/sqlserver.dll" >"$logs/sqlserver.log" 2>&1 &)
    wait_port 1433
fi
if ! up 9000; then
    (cd "$root/src" && PATH="$root/stubs:$PATH" MONO_IOMAP=all setsid fastcgi-mono-server4 /applications=/:"$root/src" \
        /socket=tcp:127.0.0.1:9000 >"$logs/fastcgi.log" 2>&1 &)
    wait_port 9000
fi
up 8080 || nginx -c "$root/conf/nginx.conf"
wait_port 8080
echo "VipLoungeAdm runs at http://127.0.0.1:8080/account/login.aspx"
