#!/usr/bin/env bash
# Stand-in for the download and update servers that the code names: Python's http.server serves a
# folder on 127.0.0.1 port 80, and /etc/hosts points the servers' names at 127.0.0.1 (needs root).
#   bash stubs/server.sh start [FOLDER]   serve FOLDER (default: stubs/content), restarting if served
#   bash stubs/server.sh stop             stop the server that start started
here=$(cd "$(dirname "$0")" && pwd)
pidfile=/tmp/standin-server.pid
stop() {
    [ -f "$pidfile" ] || return 0
    kill "$(cat "$pidfile")" 2> /dev/null
    while kill -0 "$(cat "$pidfile")" 2> /dev/null; do sleep 0.1; done
    rm -f "$pidfile"
}
case "${1:-start}" in
stop) stop ;;
start)
    for name in content.downloads.example files.pluginhost.example content.updates.example; do
        grep -q "^127.0.0.1 $name\$" /etc/hosts || echo "127.0.0.1 $name" >> /etc/hosts
    done
    stop
    python3 -m http.server 80 --bind 127.0.0.1 --directory "${2:-$here/content}" > /dev/null 2>&1 &
    echo $! > "$pidfile"
    for _ in $(seq 50); do
        (exec 3<> /dev/tcp/127.0.0.1/80) 2> /dev/null && exit 0
        sleep 0.1
    done
    echo "server.sh: the server did not start" >&2
    exit 1 ;;
esac
