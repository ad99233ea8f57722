#!/usr/bin/env bash
# Starts the stand-in server (see README): a private PostgreSQL 15 cluster in a run folder, loaded with
# schema*.sql and seed*.sql, then Server.exe under mono in the background. stop.sh stops both.
# Env: EVLELIN_SERVER_RUN (run folder), SERVER_PORT (18080), PGPORT (55432).
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
run="${EVLELIN_SERVER_RUN:-/tmp/evlelin-server}"
port="${SERVER_PORT:-18080}"
pgport="${PGPORT:-55432}"
pgbin="$(ls -d /usr/lib/postgresql/15/bin 2>/dev/null || ls -d /usr/lib/postgresql/*/bin | tail -1)"

[ -f "$run/server.pid" ] || [ -f "$run/pg/postmaster.pid" ] && bash "$here/stop.sh" || true
rm -rf "$run"
mkdir -p "$run/pg" "$run/tmp" "$run/outbox"

# initdb refuses root: run PostgreSQL as its own user
as_pg=()
if [ "$(id -u)" = 0 ]; then
  id postgres >/dev/null 2>&1 || useradd -r -M -s /usr/sbin/nologin postgres
  chown -R postgres "$run/pg"
  as_pg=(runuser -u postgres --)
fi
"${as_pg[@]}" "$pgbin/initdb" -D "$run/pg" -U postgres -A trust -E UTF8 --locale=C >"$run/initdb.log"
"${as_pg[@]}" "$pgbin/pg_ctl" -D "$run/pg" -l "$run/pg/postgres.log" -w \
  -o "-p $pgport -k $run/pg -c listen_addresses=127.0.0.1" start >/dev/null
psql=("$pgbin/psql" -q -h 127.0.0.1 -p "$pgport" -U postgres -v ON_ERROR_STOP=1)
"${psql[@]}" -d postgres -c "create database evlelin"
# schema.sql and seed.sql first, then each job's own schema.*.sql and seed.*.sql.
for f in "$here"/schema.sql "$here"/schema.*.sql "$here"/seed.sql "$here"/seed.*.sql; do
  [ -f "$f" ] && "${psql[@]}" -d evlelin -f "$f" >/dev/null
done

exe="$here/bin/Debug/net48/Server.exe"
[ -f "$exe" ] || dotnet build "$here/Server.vbproj" -v q -nologo >/dev/null
TMPDIR="$run/tmp" EVLELIN_SERVER_OUTBOX="$run/outbox" nohup mono "$exe" "$port" \
  "Host=127.0.0.1;Port=$pgport;Username=postgres;Database=evlelin;Pooling=true" "$here" >"$run/server.log" 2>&1 &
echo $! >"$run/server.pid"

for _ in $(seq 1 120); do
  if (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; then
    echo "stand-in server on http://127.0.0.1:$port/ (database 127.0.0.1:$pgport, run folder $run)"
    exit 0
  fi
  kill -0 "$(cat "$run/server.pid")" 2>/dev/null || break
  sleep 0.5
done
echo "stand-in server did not start; see $run/server.log" >&2
tail -20 "$run/server.log" >&2
exit 1
