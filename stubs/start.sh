#!/usr/bin/env bash
# Starts the stand-ins: PostgreSQL 15 (standing in for SQL Server) with the wizard's login and an
# empty database, and the web stand-in (for the census and USGS sites) serving stubs/site.
# Run as root. WEB_PORT picks the web stand-in's port (default 8080).
here=$(cd "$(dirname "$0")" && pwd)
port=${WEB_PORT:-8080}
pg_ctlcluster 15 main start >/dev/null 2>&1
su postgres -c "psql -qc \"create role tiger login password 'tiger'\"" 2>/dev/null
su postgres -c "createdb -O tiger tiger" 2>/dev/null
pg_isready -q -h localhost || { echo "PostgreSQL did not start"; exit 1; }
[ -f "$here/bin/web.exe" ] || dotnet build -v q "$here/web/web.vbproj" >/dev/null || exit 1
nohup mono "$here/bin/web.exe" "$port" "$here/site" >/tmp/tiger-web.log 2>&1 &
[ -f "$here/bin/bcp.exe" ] || dotnet build -v q "$here/bcp/bcp.vbproj" >/dev/null
[ -f "$here/bin/osql.exe" ] || dotnet build -v q "$here/osql/osql.vbproj" >/dev/null
cat <<TXT
PostgreSQL: on the DBinfo page type DB Server localhost, DB User tiger, DB Password tiger, DB Name tiger.
bcp.exe for the Schema page: $here/bin/bcp.exe (osql.exe beside it).
Web stand-in on port $port. Start the wizard with:
  dotnet build src/TigerInstall.vbproj && cd src/bin/Debug/net48 && MONO_IOMAP=all http_proxy=http://127.0.0.1:$port mono TigerInstall.exe
TXT
