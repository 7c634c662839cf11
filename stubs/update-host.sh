#!/usr/bin/env bash
# Stand-in for the update check's download host, which these machines cannot reach: maps its name to
# 127.0.0.1, trusts a self-signed certificate made for that name (update-ca-certificates also feeds
# Mono's store), and serves the folder update-host/ over https on 127.0.0.1:443.
set -e
cd "$(dirname "$0")/update-host"
host=downloads.example
key=/etc/ssl/private/$host.key
cert=/usr/local/share/ca-certificates/$host.crt
grep -q " $host\$" /etc/hosts || echo "127.0.0.1 $host" >> /etc/hosts
if [ ! -f "$cert" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=$host" \
        -addext "subjectAltName=DNS:$host" -keyout "$key" -out "$cert" 2>/dev/null
    update-ca-certificates >/dev/null
fi
pkill -f "openssl s_server -WWW" || true
openssl s_server -WWW -accept 127.0.0.1:443 -cert "$cert" -key "$key" >/dev/null 2>&1 &
