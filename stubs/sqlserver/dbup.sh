#!/bin/sh
# Stand-in for SQL Server: starts tdsserver.py (TDS over SQLite) in the background on 127.0.0.1:PORT with its
# databases under DATADIR, applies SCHEMA to the database YSYF when that database is new, and waits until
# the server answers. The server's output goes to DATADIR/server.log, its process id to DATADIR/server.pid.
#   stubs/sqlserver/dbup.sh PORT DATADIR [SCHEMA]
# Stop it with: kill $(cat DATADIR/server.pid)
set -e
if [ -z "$1" ] || [ -z "$2" ]; then
    echo "usage: $0 PORT DATADIR [SCHEMA]" >&2
    exit 2
fi
PORT=$1
DATA=$2
SCHEMA=$3
HERE=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$DATA"
if [ -n "$SCHEMA" ]; then
    set -- --schema "$SCHEMA"
else
    set --
fi
nohup python3 "$HERE/tdsserver.py" --port "$PORT" --data "$DATA" --database YSYF "$@" >"$DATA/server.log" 2>&1 &
PID=$!
echo $PID >"$DATA/server.pid"
i=0
while ! python3 -c "import socket,sys; socket.create_connection(('127.0.0.1', int(sys.argv[1])), 1).close()" "$PORT" 2>/dev/null; do
    if ! kill -0 $PID 2>/dev/null; then
        echo "SQL Server stand-in did not start:" >&2
        cat "$DATA/server.log" >&2
        exit 1
    fi
    i=$((i + 1))
    if [ $i -gt 600 ]; then
        echo "SQL Server stand-in does not answer on port $PORT" >&2
        exit 1
    fi
    sleep 0.1
done
echo "SQL Server stand-in (pid $PID) on 127.0.0.1,$PORT, database YSYF in $DATA"
