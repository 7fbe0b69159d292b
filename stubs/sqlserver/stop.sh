#!/bin/bash
# Stops the stand-in SQL Server started by start.sh: the TDS front end, then the PostgreSQL cluster.
D="$(cd "$(dirname "$0")" && pwd)"
R="$D/.run"
if [ -f "$R/tds.pid" ]; then
  kill "$(cat "$R/tds.pid")" 2>/dev/null
  rm -f "$R/tds.pid"
fi
if [ -f "$R/data/PG_VERSION" ]; then
  if [ "$(id -u)" = 0 ]; then
    runuser -u postgres -- /usr/lib/postgresql/15/bin/pg_ctl -D "$R/data" -m fast -w stop >/dev/null 2>&1
  else
    /usr/lib/postgresql/15/bin/pg_ctl -D "$R/data" -m fast -w stop >/dev/null 2>&1
  fi
fi
exit 0
