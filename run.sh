#!/usr/bin/env bash
# ./run.sh start   builds RAAS and starts it with its database
# ./run.sh test    builds everything and runs the tests against a fresh database
# The database is MariaDB in a folder of its own under .run/, served to RAAS through the SQL Server
# stand-in (stubs/SqlServer) on 127.0.0.1; the DBConn setting is written where Mono keeps HKLM.
set -euo pipefail
cd "$(dirname "$0")"
mode=${1:-start}
top=$PWD
run=$top/.run/$mode
port=${RAAS_SQL_PORT:-14330}
myport=${RAAS_MARIADB_PORT:-13306}
[ "$mode" = test ] && { port=$((port + 1)); myport=$((myport + 1)); rm -rf "$run"; }
mkdir -p "$run"
export MONO_REGISTRY_PATH=$run/registry
mycs="Server=127.0.0.1;Port=$myport;Database=raas;User ID=raas;Password=raas;SslMode=None"
pids=()
trap 'kill "${pids[@]}" 2>/dev/null || true; wait 2>/dev/null || true' EXIT

dotnet build stubs/SqlServer/SqlServer.vbproj -nologo -v q
standin="mono $top/stubs/SqlServer/bin/Debug/net48/SqlServer.exe"

new=0
[ -d "$run/db/mysql" ] || { mariadb-install-db --user=root --datadir="$run/db" >/dev/null; new=1; }
mariadbd --user=root --datadir="$run/db" --socket="$run/db.sock" --port=$myport --bind-address=127.0.0.1 \
  --lower-case-table-names=1 --skip-log-bin >"$run/mariadb.log" 2>&1 &
pids+=($!)
until mariadb-admin --socket="$run/db.sock" ping >/dev/null 2>&1; do sleep 0.5; done
if [ $new = 1 ]; then
  mariadb --socket="$run/db.sock" -e "CREATE DATABASE raas; CREATE USER raas@'127.0.0.1' IDENTIFIED BY 'raas'; GRANT ALL ON raas.* TO raas@'127.0.0.1';"
  $standin --load src/RAAS.sql "$mycs"
fi
$standin $port "$mycs" >"$run/standin.log" 2>&1 &
pids+=($!)
until (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null; do sleep 0.5; done

mkdir -p "$MONO_REGISTRY_PATH/LocalMachine/software/altevio/raas"
cat >"$MONO_REGISTRY_PATH/LocalMachine/software/altevio/raas/values.xml" <<EOF
<values><value name="DBConn" type="string">Server=127.0.0.1,$port;Database=raas;User ID=raas;Password=raas</value></values>
EOF

if [ -z "${DISPLAY:-}" ]; then
  Xvfb :57 -screen 0 1024x768x24 >/dev/null 2>&1 &
  pids+=($!)
  export DISPLAY=:57
fi

if [ "$mode" = test ]; then
  dotnet test tests/RAAS.Tests.vbproj -nologo "${@:2}"
else
  dotnet build src/RAAS.vbproj -nologo -v q
  (cd src/bin/Debug/net48 && mono RAAS.exe)
fi
