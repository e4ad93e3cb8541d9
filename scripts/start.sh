#!/usr/bin/env bash
# Starts the ZalsaNex site on 127.0.0.1: PostgreSQL with the database audap (scripts/db.sh), an SMTP
# receiver (aiosmtpd) on 127.0.0.1:2525, fastcgi-mono-server4 serving 005_ZalsaNex/src, and nginx in
# front of it; then prints the URL of Login.aspx.
#   bash scripts/start.sh        starts everything in the background; scripts/stop.sh ends it
#   bash scripts/start.sh -f     stays in the foreground; Ctrl-C ends what it started
# Needs the Debian packages nginx-light mono-fastcgi-server4 python3-aiosmtpd (and postgresql), and
# the site built into 005_ZalsaNex/src/bin.
set -euo pipefail
cd "$(dirname "$0")/.."
ROOT=$PWD
WEB=$ROOT/005_ZalsaNex/src
RUN=${ZALSANEX_RUN:-/tmp/zalsanex-host}
PORT=${ZALSANEX_PORT:-8080}
FCGI_PORT=${ZALSANEX_FCGI_PORT:-9000}
SMTP=127.0.0.1:${ZALSANEX_SMTP_PORT:-2525}
export MONO_IOMAP=all

bash scripts/stop.sh --keep-db >/dev/null 2>&1 || true
mkdir -p "$RUN"

# PostgreSQL and the database; remember whether this start brought PostgreSQL up
pg_was_up=0; pg_isready -q -h 127.0.0.1 && pg_was_up=1
bash scripts/db.sh
[ "$pg_was_up" = 1 ] || touch "$RUN/postgresql.started"

# SMTP receiver: prints every message it receives into $RUN/smtp.log
/usr/bin/python3 -m aiosmtpd -n -l "$SMTP" >"$RUN/smtp.log" 2>&1 &
echo $! >"$RUN/smtp.pid"

# ASP.NET under Mono, as a FastCGI server, working in the web root: Mono takes the relative path of
# Web.config's trace listener (App_Data/zalsanex.log) from the working directory
(cd "$WEB" && exec fastcgi-mono-server4 --applications="/:$WEB" --socket="tcp:127.0.0.1:$FCGI_PORT" \
    --logfile="$RUN/fastcgi.log" --loglevels=Standard) >"$RUN/fastcgi.out" 2>&1 &
echo $! >"$RUN/fastcgi.pid"

# nginx
sed -e "s#@RUN@#$RUN#g" -e "s#@WEB@#$WEB#g" -e "s#@PORT@#$PORT#g" -e "s#@FCGI_PORT@#$FCGI_PORT#g" \
    scripts/host/nginx.conf.in >"$RUN/nginx.conf"
nginx -t -q -c "$RUN/nginx.conf" -p "$RUN/"
nginx -c "$RUN/nginx.conf" -p "$RUN/" >"$RUN/nginx.out" 2>&1 &
echo $! >"$RUN/nginx.master.pid"

up() { ss -Hltn "sport = :$1" | grep -q .; }
for i in $(seq 60); do up "$PORT" && up "$FCGI_PORT" && up "${SMTP#*:}" && break; sleep 1; done
for p in "$PORT" "$FCGI_PORT" "${SMTP#*:}"; do
    up "$p" || { echo "port $p did not open; see $RUN" >&2; bash scripts/stop.sh; exit 1; }
done

echo "SMTP receiver on $SMTP (messages in $RUN/smtp.log)"
echo "ZalsaNex: http://127.0.0.1:$PORT/Login.aspx"

if [ "${1:-}" = "-f" ] || [ "${1:-}" = "--foreground" ]; then
    trap 'bash scripts/stop.sh; exit 0' INT TERM
    echo "Ctrl-C stops it."
    wait
fi
