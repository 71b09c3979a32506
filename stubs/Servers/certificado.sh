#!/bin/bash
# Makes the SMTP stand-in's self-signed certificate (cert/, once) and makes the machine and
# Mono trust it. Needs root; called by start.sh, .ci/run and iniciar.sh.
set -e
dir="$(cd "$(dirname "$0")" && pwd)/cert"
mkdir -p "$dir"
if [ ! -s "$dir/smtp.crt" ] || [ ! -s "$dir/smtp.key" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=127.0.0.1" \
    -addext "subjectAltName=IP:127.0.0.1,DNS:127.0.0.1,DNS:localhost" \
    -keyout "$dir/smtp.key" -out "$dir/smtp.crt" 2>/dev/null
fi
if ! cmp -s "$dir/smtp.crt" /usr/local/share/ca-certificates/smtp-stand-in.crt; then
  cp "$dir/smtp.crt" /usr/local/share/ca-certificates/smtp-stand-in.crt
  update-ca-certificates >/dev/null 2>&1
  cert-sync --quiet /etc/ssl/certs/ca-certificates.crt >/dev/null 2>&1 || true
fi
