#!/bin/sh
# Starts the outside-server stand-ins in the background unless they already answer:
# server.py (HTTP, port $STUB_PORT, default 8099) and smtp_server.py (SMTP, port $STUB_SMTP_PORT,
# default 8025). Logs and pid files go to $STUB_LOG_DIR (default /tmp/weldenex-stubs); mail to
# $WELDENEX_MAIL_DIR (default /tmp/weldenex-mail). Stop them with: kill $(cat $STUB_LOG_DIR/*.pid)
# With --restart, stand-ins started earlier by this script are stopped first, so they start again
# with the state of their data files (the test command uses it).
cd "$(dirname "$0")" || exit 1
STUB_PORT=${STUB_PORT:-8099}
STUB_SMTP_PORT=${STUB_SMTP_PORT:-8025}
STUB_LOG_DIR=${STUB_LOG_DIR:-/tmp/weldenex-stubs}
STUB_SMTP_CERT=${STUB_SMTP_CERT:-$STUB_LOG_DIR/smtp.pem}
export STUB_PORT STUB_SMTP_PORT STUB_LOG_DIR STUB_SMTP_CERT
mkdir -p "$STUB_LOG_DIR"
# The SMTP stand-in's STARTTLS certificate: self-signed for 127.0.0.1, made once.
if [ ! -f "$STUB_SMTP_CERT" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=127.0.0.1" \
        -keyout "$STUB_SMTP_CERT.key" -out "$STUB_SMTP_CERT.crt" 2>/dev/null &&
        cat "$STUB_SMTP_CERT.key" "$STUB_SMTP_CERT.crt" >"$STUB_SMTP_CERT"
fi

if [ "$1" = "--restart" ]; then
    for f in "$STUB_LOG_DIR"/http.pid "$STUB_LOG_DIR"/smtp.pid; do
        [ -f "$f" ] && kill "$(cat "$f")" 2>/dev/null
        rm -f "$f"
    done
    sleep 0.3
fi

up() { python3 -c "import socket,sys; s=socket.socket(); s.settimeout(0.5); sys.exit(s.connect_ex(('127.0.0.1', $1)))"; }

start() { # name port script
    if up "$2"; then return 0; fi
    setsid nohup python3 "$3" >"$STUB_LOG_DIR/$1.log" 2>&1 &
    echo $! >"$STUB_LOG_DIR/$1.pid"
    i=0
    while ! up "$2"; do
        i=$((i + 1))
        if [ $i -gt 50 ]; then echo "stand-in $1 did not start, see $STUB_LOG_DIR/$1.log" >&2; return 1; fi
        sleep 0.1
    done
}

start http "$STUB_PORT" server.py && start smtp "$STUB_SMTP_PORT" smtp_server.py
