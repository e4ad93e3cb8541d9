#!/usr/bin/env bash
# Ends what scripts/start.sh started: nginx, fastcgi-mono-server4, the SMTP receiver, and PostgreSQL
# if start.sh was the one that brought it up (not with --keep-db).
set -uo pipefail
cd "$(dirname "$0")/.."
RUN=${ZALSANEX_RUN:-/tmp/zalsanex-host}

stop_pid() {   # stop_pid NAME PIDFILE
    [ -f "$2" ] || return 0
    local pid; pid=$(cat "$2")
    if [ -n "$pid" ] && kill -0 "$pid" 2>/dev/null; then
        kill "$pid" 2>/dev/null
        for i in $(seq 20); do kill -0 "$pid" 2>/dev/null || break; sleep 0.5; done
        kill -0 "$pid" 2>/dev/null && kill -9 "$pid" 2>/dev/null
        echo "stopped $1 ($pid)"
    fi
    rm -f "$2"
}

stop_pid nginx "$RUN/nginx.master.pid"
stop_pid fastcgi-mono-server4 "$RUN/fastcgi.pid"
stop_pid aiosmtpd "$RUN/smtp.pid"

if [ "${1:-}" != "--keep-db" ] && [ -f "$RUN/postgresql.started" ]; then
    ver=$(ls /usr/lib/postgresql | sort -n | tail -1)
    pg_ctlcluster "$ver" main stop && echo "stopped PostgreSQL $ver"
    rm -f "$RUN/postgresql.started"
fi
