#!/usr/bin/env bash
# Starts PostgreSQL and the SQL Server stand-in (127.0.0.1:14330) where they are not running (a stand-in
# older than its build is restarted), and loads db/*.sql through the stand-in where the databases are
# missing, and always under CI. Expects a built solution.
set -euo pipefail
cd "$(dirname "$0")/.."
port=14330
user=$(id -un)
dll=stubs/SqlServer/bin/Release/net10.0/SqlServer.dll
if ! pg_lsclusters -h | grep -q online; then
  pg_lsclusters -h | grep -q . || pg_createcluster 15 main >/dev/null
  pg_ctlcluster "$(pg_lsclusters -h | awk 'NR==1{print $1}')" main start
fi
# A PostgreSQL superuser of this machine's user, reached through the socket without a password.
runuser -u postgres -- psql -qtAc "SELECT 1 FROM pg_roles WHERE rolname='$user'" postgres | grep -q 1 ||
  runuser -u postgres -- createuser -s "$user"
# A stand-in started before its last build is stopped, so that the new build serves.
for pid in $(pgrep -f "$dll --port $port" || true); do
  if [ "$(stat -c %Y "$dll")" -gt "$(date -d "$(ps -o lstart= -p "$pid")" +%s)" ]; then
    kill "$pid"
    for _ in $(seq 20); do kill -0 "$pid" 2>/dev/null || break; sleep 0.25; done
  fi
done
if ! (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null; then
  nohup dotnet $dll --port $port \
    --pg "Host=/var/run/postgresql;Username=$user;Database=ralrozo" >>/tmp/ralrozo-sqlserver.log 2>&1 &
  for _ in $(seq 60); do (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.5; done
  (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null || { tail -20 /tmp/ralrozo-sqlserver.log; exit 1; }
fi
# A database that people work in is kept as it is (a schema change goes to db/*.sql and, by hand, to the
# running database); CI (CI=true) always starts from db/*.sql.
if [ "$(psql -qtAX -d ralrozo -c "SELECT count(*) FROM pg_namespace WHERE nspname IN ('ralrozo','obredexmaster','ralrozobulut')")" != 3 ] ||
   [ "${CI:-}" = true ]; then
  psql -qtAX -d ralrozo -c "SET client_min_messages TO warning" -c "DROP SCHEMA IF EXISTS ralrozo, obredexmaster, ralrozobulut CASCADE"
  MONO_IOMAP=all mono db/Yukleyici/bin/Release/Yukleyici.exe \
    "Data Source=127.0.0.1,$port;Initial Catalog=master;User ID=sa;Password=ralrozo" db/*.sql
fi
