#!/usr/bin/env bash
# Builds everything and runs all the tests, with what they need: the SMTP stand-in (stubs/smtp_server.py)
# and an Xvfb display for the program's window.
set -euo pipefail
cd "$(dirname "$0")"
work=$(mktemp -d)
export SMTP_PORT=${SMTP_PORT:-2525} SMTP_PASSWORD=stand-in-password SMTP_MAILDIR=$work/mail
/usr/bin/python3 stubs/smtp_server.py "$SMTP_PORT" "$SMTP_PASSWORD" "$SMTP_MAILDIR" > "$work/smtp.log" 2>&1 &
smtp=$!
trap 'kill $smtp' EXIT
for _ in $(seq 50); do
    (exec 3<>"/dev/tcp/127.0.0.1/$SMTP_PORT") 2>/dev/null && break
    kill -0 $smtp 2>/dev/null || { cat "$work/smtp.log"; exit 1; }
    sleep 0.2
done
xvfb-run -a dotnet test tests
