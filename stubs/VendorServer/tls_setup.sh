#!/bin/sh
# Certificate for the vendor stand-in's HTTPS (vendor_server.py --https): the program calls the vendor's
# built-in https addresses (https://www.salehost.example/xcx/splib.ashx, ...) with certificate checks on.
# Makes, once, a self-signed server certificate (not a CA) for the vendor host names that the hosts file
# points at this machine, and has the system trust it: the certificate goes into the local CA folder and
# update-ca-certificates adds it to the system's list, whose hook (package ca-certificates-mono) copies
# that list into Mono's store. Needs root, openssl, ca-certificates and ca-certificates-mono.
#   sh tls_setup.sh          (run again: keeps a certificate valid for another day, only refreshes the stores)
set -e
CRT=/usr/local/share/ca-certificates/fzsale-vendor-standin.crt
KEY=/etc/ssl/private/fzsale-vendor-standin.key
NAMES="www.salehost.example www.updatehost.example updatehost.example www.softvendor.example update.softvendor.example"
if ! [ -s "$KEY" ] || ! openssl x509 -in "$CRT" -noout -checkend 86400 >/dev/null 2>&1; then
  # An old certificate leaves the stores first: Mono's cert-sync, removing it after adding the new one of
  # the same subject, would remove the new one too.
  rm -f "$CRT" && update-ca-certificates >/dev/null
  mkdir -p "$(dirname "$CRT")" "$(dirname "$KEY")"
  SAN=$(for n in $NAMES; do printf 'DNS:%s,' "$n"; done)
  (umask 077 && openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -keyout "$KEY" -out "$CRT" \
    -subj "/CN=fzsale vendor stand-in" -addext "subjectAltName=${SAN%,}" \
    -addext "basicConstraints=critical,CA:FALSE" -addext "extendedKeyUsage=serverAuth" 2>/dev/null)
  chmod 644 "$CRT"
fi
update-ca-certificates >/dev/null
