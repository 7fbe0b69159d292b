#!/bin/bash
# Starts the stand-in SQL Server: a private PostgreSQL 15 cluster (in .run/, loopback and a
# unix socket only; SQLSERVER_PG_PUERTO changes its port) and the TDS front end on 127.0.0.1:1433
# (SQLSERVER_PUERTO changes the port).
# The first start creates the cluster and loads compat.sql, general.sql and empresa.sql.
set -e
D="$(cd "$(dirname "$0")" && pwd)"
R="$D/.run"
PGBIN=/usr/lib/postgresql/15/bin
PGPUERTO="${SQLSERVER_PG_PUERTO:-54329}"
PUERTO="${SQLSERVER_PUERTO:-1433}"
export DOTNET_NOLOGO=1 DOTNET_CLI_TELEMETRY_OPTOUT=1
PG="Host=$R;Port=$PGPUERTO;Username=postgres;Database=sqlserver"
DLL="$D/bin/Release/net10.0/SqlServerStandIn.dll"

# postgres refuses to run as root: the cluster belongs to the user postgres
if [ "$(id -u)" = 0 ]; then
  id postgres >/dev/null 2>&1 || useradd --system --no-create-home --shell /usr/sbin/nologin postgres
  como() { runuser -u postgres -- "$@"; }
else
  como() { "$@"; }
fi
mkdir -p "$R"
[ "$(id -u)" = 0 ] && chown postgres "$R"

if [ ! -f "$R/data/PG_VERSION" ]; then
  como "$PGBIN/initdb" -D "$R/data" -U postgres --auth-local=trust --auth-host=scram-sha-256 -E UTF8 --locale=C.UTF-8 --no-sync >"$R/initdb.log"
fi
if ! como "$PGBIN/pg_ctl" -D "$R/data" status >/dev/null 2>&1; then
  como "$PGBIN/pg_ctl" -D "$R/data" -l "$R/postgres.log" -w \
    -o "-c listen_addresses=127.0.0.1 -p $PGPUERTO -k $R -c fsync=off -c synchronous_commit=off" start >/dev/null
fi

dotnet build "$D/SqlServerStandIn.csproj" -c Release -v q -nologo >"$R/build.log" || { cat "$R/build.log"; exit 1; }

if [ ! -f "$R/cargado" ]; then
  "$PGBIN/psql" -h "$R" -p $PGPUERTO -U postgres -d postgres -q -c "SET client_min_messages = warning" -c "DROP DATABASE IF EXISTS sqlserver" -c "CREATE DATABASE sqlserver" >/dev/null
  "$PGBIN/psql" -h "$R" -p $PGPUERTO -U postgres -d sqlserver -q -v ON_ERROR_STOP=1 -f "$D/compat.sql" >/dev/null
  dotnet "$DLL" --pg "$PG" --carga "$D/general.sql"
  dotnet "$DLL" --pg "$PG" --carga "$D/empresa.sql"
  touch "$R/cargado"
fi

if [ -f "$R/tds.pid" ] && kill -0 "$(cat "$R/tds.pid")" 2>/dev/null; then exit 0; fi
nohup dotnet "$DLL" --pg "$PG" --puerto "$PUERTO" >>"$R/tds.log" 2>&1 &
echo $! >"$R/tds.pid"
for i in $(seq 100); do
  (exec 3<>"/dev/tcp/127.0.0.1/$PUERTO") 2>/dev/null && exit 0
  sleep 0.1
done
echo "the stand-in SQL Server did not start; see $R/tds.log" >&2
exit 1
