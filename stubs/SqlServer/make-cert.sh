#!/bin/sh
# Part of the stand-in for SQL Server: makes its self-signed TLS certificate (CN=127.0.0.1, SAN IP 127.0.0.1 and DNS localhost)
# as cert/server.pfx (where the stand-in looks by default) and makes Mono and the system trust it. Idempotent; run as root.
set -e
dir="$(cd "$(dirname "$0")" && pwd)/cert"
mkdir -p "$dir"
if [ ! -f "$dir/server.pfx" ] || [ ! -f "$dir/server.crt" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -sha256 -days 3650 \
    -keyout "$dir/server.key" -out "$dir/server.crt" \
    -subj "/CN=127.0.0.1" -addext "subjectAltName=IP:127.0.0.1,DNS:localhost" 2>/dev/null
  openssl pkcs12 -export -out "$dir/server.pfx" -inkey "$dir/server.key" -in "$dir/server.crt" -passout pass:
fi
if [ -d /usr/local/share/ca-certificates ] && ! cmp -s "$dir/server.crt" /usr/local/share/ca-certificates/sqlserver-standin.crt; then
  cp "$dir/server.crt" /usr/local/share/ca-certificates/sqlserver-standin.crt
  update-ca-certificates >/dev/null 2>&1 || true
fi
# Mono validates against its own store; add the certificate to the machine store and to the calling user's store.
if command -v cert-sync >/dev/null 2>&1; then
  cert-sync --quiet "$dir/server.crt" >/dev/null 2>&1 || cert-sync "$dir/server.crt" >/dev/null
  cert-sync --quiet --user "$dir/server.crt" >/dev/null 2>&1 || true
fi
echo "certificate: $dir/server.pfx"
