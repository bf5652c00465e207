#!/bin/bash
# Stand-in for Microsoft SQL Server: starts a private MariaDB (loopback only) and the TDS
# stand-in in front of it. Installs nothing. Idempotent: a second call finds both running.
#   DORNEVEX_SQL_DIR   data/log folder       (default /tmp/dornevex-mariadb, or $1)
#   DORNEVEX_SQL_PORT  TDS port              (default 1433)
#   DORNEVEX_MYSQL_PORT MariaDB port         (default 3307)
#   DORNEVEX_SQL_LOGINS the SQL logins accepted, user:pwd,... (default sa:sa; a wrong one fails)
set -e
HERE="$(cd "$(dirname "$0")" && pwd)"
DIR="${1:-${DORNEVEX_SQL_DIR:-/tmp/dornevex-mariadb}}"
PORT="${DORNEVEX_SQL_PORT:-1433}"
MPORT="${DORNEVEX_MYSQL_PORT:-3307}"
SOCK="$DIR/mysql.sock"
mkdir -p "$DIR"
up() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }

if ! up "$MPORT"; then
  if [ ! -d "$DIR/data/mysql" ]; then
    mariadb-install-db --no-defaults --user="$(id -un)" --datadir="$DIR/data" \
      --auth-root-authentication-method=normal --skip-test-db \
      --lower-case-table-names=1 > "$DIR/install.log" 2>&1
  fi
  nohup mariadbd --no-defaults --user="$(id -un)" --datadir="$DIR/data" --socket="$SOCK" \
    --port="$MPORT" --bind-address=127.0.0.1 --skip-networking=0 --pid-file="$DIR/mariadb.pid" \
    --lower-case-table-names=1 --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci \
    --log-error="$DIR/mariadb.err" > /dev/null 2>&1 &
  for i in $(seq 1 60); do up "$MPORT" && break; sleep 0.5; done
  up "$MPORT" || { echo "MariaDB did not start (see $DIR/mariadb.err)"; exit 1; }
fi

if ! up "$PORT"; then
  BIN="$HERE/../../bin/SqlServer/SqlServer.dll"
  if [ ! -f "$BIN" ] || [ -n "$(find "$HERE" -name '*.cs' -newer "$BIN")" ]; then
    dotnet build -c Release "$HERE/SqlServer.csproj" > "$DIR/build.log" 2>&1 || { cat "$DIR/build.log"; exit 1; }
  fi
  SQLSTANDIN_PORT="$PORT" SQLSTANDIN_LOGINS="${DORNEVEX_SQL_LOGINS:-sa:sa}" SQLSTANDIN_MYSQL="Server=127.0.0.1;Port=$MPORT;User ID=root;Password=" \
    nohup dotnet "$BIN" > "$DIR/sqlserver.log" 2>&1 &
  echo $! > "$DIR/sqlserver.pid"
  for i in $(seq 1 60); do up "$PORT" && break; sleep 0.5; done
  up "$PORT" || { echo "stand-in did not start (see $DIR/sqlserver.log)"; exit 1; }
fi
echo "SQL Server stand-in on 127.0.0.1:$PORT (MariaDB 127.0.0.1:$MPORT, data in $DIR)"
