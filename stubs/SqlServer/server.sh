#!/bin/bash
# Starts or stops the SQL Server stand-in (built beforehand: dotnet build stubs/SqlServer/SqlServer.vbproj).
#   server.sh start PORT DATA_FOLDER   start it in the background, wait until it accepts connections
#   server.sh stop DATA_FOLDER         stop the one started on that data folder
here=$(cd "$(dirname "$0")" && pwd)
exe="$here/bin/Debug/SqlServer.exe"; [ -f "$exe" ] || exe="$here/bin/Release/SqlServer.exe"
case "$1" in
start)
    port=${2:?port}; data=${3:?data folder}
    mkdir -p "$data"
    nohup mono "$exe" "$port" "$data" > "$data/server.log" 2>&1 &
    echo $! > "$data/server.pid"
    for i in $(seq 1 100); do
        if (exec 3<>/dev/tcp/127.0.0.1/"$port") 2>/dev/null; then exit 0; fi
        if ! kill -0 "$(cat "$data/server.pid")" 2>/dev/null; then cat "$data/server.log" >&2; exit 1; fi
        sleep 0.2
    done
    echo "SQL Server stand-in did not start on port $port" >&2; exit 1 ;;
stop)
    data=${2:?data folder}
    if [ -f "$data/server.pid" ]; then kill "$(cat "$data/server.pid")" 2>/dev/null; rm -f "$data/server.pid"; fi ;;
*)
    echo "usage: server.sh start PORT DATA_FOLDER | stop DATA_FOLDER" >&2; exit 2 ;;
esac
