#!/usr/bin/env bash
# Stand-in for the company's SMTP server: Debian's python3-aiosmtpd on 127.0.0.1:2525 (the
# KULMAILHOST/KULMAILPORT of the users in db/05_baslangic.sql), started where nothing listens on
# that port yet. It keeps every mail it receives as one file in the Maildir $RALROZO_MAILDIR
# (default /tmp/ralrozo-mail; new mails land in its new/ folder), where the tests read them.
set -euo pipefail
port=${RALROZO_SMTP_PORT:-2525}
dir=${RALROZO_MAILDIR:-/tmp/ralrozo-mail}
if ! (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null; then
  mkdir -p "$dir/cur" "$dir/new" "$dir/tmp"
  nohup /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:$port -c aiosmtpd.handlers.Mailbox "$dir" >>/tmp/ralrozo-smtp.log 2>&1 &
  for _ in $(seq 40); do (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.25; done
  (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null || { tail -20 /tmp/ralrozo-smtp.log; exit 1; }
fi
