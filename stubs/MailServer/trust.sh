#!/usr/bin/env bash
# Points the mail host that sendEmail names at this machine and makes Mono trust the mail stand-in's certificate
# (run as root, once per machine): a self-signed certificate for that host beside mail_server.py, added to the
# system's and Mono's certificate stores, and an /etc/hosts line.
set -e
cd "$(dirname "$0")"
host=smtp.gmail.com
[ -f cert.pem ] || openssl req -x509 -newkey rsa:2048 -nodes -keyout key.pem -out cert.pem -days 3650 \
  -subj "/CN=$host" -addext "subjectAltName=DNS:$host" 2>/dev/null
cp cert.pem /usr/local/share/ca-certificates/mail-stand-in.crt
update-ca-certificates >/dev/null
cert-sync --quiet /etc/ssl/certs/ca-certificates.crt
grep -q " $host\$" /etc/hosts || echo "127.0.0.1 $host" >> /etc/hosts
