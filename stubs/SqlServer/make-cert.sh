#!/bin/sh
# Part of the stand-in for SQL Server: makes its self-signed TLS certificate (CN=127.0.0.1, SAN IP 127.0.0.1 and DNS localhost)
# as cert/server.pfx (where the stand-in looks by default) and makes the system and Mono trust it. Idempotent; run as root.
set -e
dir="$(cd "$(dirname "$0")" && pwd)/cert"
mkdir -p "$dir"
if [ ! -f "$dir/server.pfx" ] || [ ! -f "$dir/server.crt" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -sha256 -days 3650 \
    -keyout "$dir/server.key" -out "$dir/server.crt" \
    -subj "/CN=127.0.0.1" -addext "subjectAltName=IP:127.0.0.1,DNS:localhost" 2>/dev/null
  openssl pkcs12 -export -out "$dir/server.pfx" -inkey "$dir/server.key" -in "$dir/server.crt" -passout pass:
fi
mkdir -p /usr/local/share/ca-certificates
cp "$dir/server.crt" /usr/local/share/ca-certificates/sqlserver-standin.crt
update-ca-certificates >/dev/null 2>&1 || true
# Mono validates against its own stores. cert-sync makes a store hold exactly the certificates it is given,
# so it is given the whole system bundle (which now holds this certificate), never this certificate alone.
# A replaced certificate with the same subject is only dropped by one pass and added by the next: run two.
if command -v cert-sync >/dev/null 2>&1 && [ -f /etc/ssl/certs/ca-certificates.crt ]; then
  for pass in 1 2; do
    cert-sync --quiet /etc/ssl/certs/ca-certificates.crt
    cert-sync --quiet --user /etc/ssl/certs/ca-certificates.crt
  done
fi
echo "certificate: $dir/server.pfx"
