#!/bin/bash
# Stand-in for Microsoft SQL Server: stops what start.sh started (same folder argument).
DIR="${1:-${DORNEVEX_SQL_DIR:-/tmp/dornevex-mariadb}}"
[ -f "$DIR/sqlserver.pid" ] && kill "$(cat "$DIR/sqlserver.pid")" 2>/dev/null; rm -f "$DIR/sqlserver.pid"
[ -f "$DIR/mariadb.pid" ] && kill "$(cat "$DIR/mariadb.pid")" 2>/dev/null
exit 0
