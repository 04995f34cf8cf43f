#!/bin/bash
# Sets up and starts the local SMTP server (exim4) that DORBEREL's mail jobs send through:
# 127.0.0.1:25, STARTTLS with a certificate for "localhost" that the system and Mono trust,
# account agencia/agencia, every message delivered to the mailbox /var/mail/dorberel.
set -e
here=$(cd "$(dirname "$0")" && pwd)
if ! command -v exim4 >/dev/null; then
  DEBIAN_FRONTEND=noninteractive apt-get install -y exim4-daemon-light >/dev/null
fi
if [ ! -f /etc/exim4/dorberel-smtp.crt ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=localhost" \
    -addext "subjectAltName=DNS:localhost" -addext "basicConstraints=critical,CA:TRUE" \
    -keyout /etc/exim4/dorberel-smtp.key -out /etc/exim4/dorberel-smtp.crt 2>/dev/null
  chown root:Debian-exim /etc/exim4/dorberel-smtp.key; chmod 640 /etc/exim4/dorberel-smtp.key
  cp /etc/exim4/dorberel-smtp.crt /usr/local/share/ca-certificates/dorberel-smtp.crt
  update-ca-certificates >/dev/null 2>&1
  cert-sync --quiet /etc/ssl/certs/ca-certificates.crt >/dev/null 2>&1 || true
fi
touch /var/mail/dorberel; chown mail:mail /var/mail/dorberel; chmod 660 /var/mail/dorberel
if pgrep -x exim4 >/dev/null && cmp -s "$here/exim4.conf" /etc/exim4/exim4.conf; then exit 0; fi
cp "$here/exim4.conf" /etc/exim4/exim4.conf
pkill -x exim4 2>/dev/null || true; sleep 0.5
exim4 -bd -q1m
