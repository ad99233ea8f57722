#!/usr/bin/env bash
# Stops the stand-in server and its PostgreSQL cluster started by start.sh.
run="${EVLELIN_SERVER_RUN:-/tmp/evlelin-server}"
pgbin="$(ls -d /usr/lib/postgresql/15/bin 2>/dev/null || ls -d /usr/lib/postgresql/*/bin | tail -1)"
if [ -f "$run/server.pid" ]; then
  kill "$(cat "$run/server.pid")" 2>/dev/null || true
  rm -f "$run/server.pid"
fi
if [ -f "$run/pg/postmaster.pid" ]; then
  as_pg=()
  [ "$(id -u)" = 0 ] && as_pg=(runuser -u postgres --)
  "${as_pg[@]}" "$pgbin/pg_ctl" -D "$run/pg" -m fast -w stop >/dev/null || true
fi
exit 0
