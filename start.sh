#!/usr/bin/env bash
# Starts the folder page: the SQL Server stand-in on its database file (made from src/Database when
# it does not exist yet), fastcgi-mono-server4 serving site/, and nginx in front of it on loopback.
# Builds nothing (run the README's build first). Ctrl-C stops all three.
# Variables: HTTP_PORT (8080), FCGI_PORT (9080), DB_FILE (demo.db beside this script), RUN_DIR (a new temporary folder).
# The SQL Server port is the one in site/web.config.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
HTTP_PORT=${HTTP_PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9080}
DB_FILE=${DB_FILE:-$here/demo.db}
RUN_DIR=${RUN_DIR:-$(mktemp -d)}
SQL_PORT=$(grep -o 'Server=127.0.0.1,[0-9]*' "$here/site/web.config" | cut -d, -f2)
pids=()
stop() { trap - INT TERM EXIT; kill "${pids[@]}" 2>/dev/null || true; wait 2>/dev/null || true; }
trap stop INT TERM EXIT

dotnet "$here/stubs/SqlServer/bin/SqlServer.dll" --port "$SQL_PORT" --database "$DB_FILE" \
  --script "$here/src/Database/Schema.sql" --script "$here/src/Database/DemoData.sql" > "$RUN_DIR/sqlserver.log" 2>&1 &
pids+=($!)
until grep -q listening "$RUN_DIR/sqlserver.log"; do
  kill -0 "${pids[0]}" 2>/dev/null || { cat "$RUN_DIR/sqlserver.log"; exit 1; }
  sleep 0.2
done

fastcgi-mono-server4 /applications=/:"$here/site" /socket=tcp:127.0.0.1:"$FCGI_PORT" \
  > "$RUN_DIR/fastcgi.log" 2>&1 &
pids+=($!)

sed -e "s|HTTP_PORT|$HTTP_PORT|; s|FCGI_PORT|$FCGI_PORT|; s|RUN_DIR|$RUN_DIR|g; s|SITE_DIR|$here/site|" \
  "$here/host/nginx.conf" > "$RUN_DIR/nginx.conf"
nginx -p "$RUN_DIR" -c "$RUN_DIR/nginx.conf" -g 'daemon off;' &
pids+=($!)

echo "Folder page: http://127.0.0.1:$HTTP_PORT/passwords/shared/folder.aspx (Ctrl-C stops)"
wait -n "${pids[@]}"
