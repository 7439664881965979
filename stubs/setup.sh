#!/usr/bin/env bash
# Makes the stand-in server's https certificate: a local CA, trusted by the system store (and so
# by Mono through Debian's keystore hook), and a certificate for adwords.google.com signed by it.
set -euo pipefail
dir="$(cd "$(dirname "$0")" && pwd)/certs"
mkdir -p "$dir" && cd "$dir"
# Made once a checkout; trusted again whenever another checkout's CA has taken its place.
if [ ! -f adwords.pfx ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=WebStub Local CA" -keyout ca.key -out ca.crt 2>/dev/null
  openssl req -newkey rsa:2048 -nodes -subj "/CN=adwords.google.com" -keyout adwords.key -out adwords.csr 2>/dev/null
  printf 'subjectAltName=DNS:adwords.google.com\nbasicConstraints=CA:FALSE\nextendedKeyUsage=serverAuth\n' > ext.cnf
  openssl x509 -req -in adwords.csr -CA ca.crt -CAkey ca.key -CAcreateserial -days 3650 -extfile ext.cnf -out adwords.crt 2>/dev/null
  openssl pkcs12 -export -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 -passout pass: -inkey adwords.key -in adwords.crt -out adwords.pfx
fi
cmp -s ca.crt /usr/local/share/ca-certificates/webstub-local-ca.crt && exit 0
cp ca.crt /usr/local/share/ca-certificates/webstub-local-ca.crt
update-ca-certificates >/dev/null 2>&1
cert-sync /etc/ssl/certs/ca-certificates.crt >/dev/null 2>&1
