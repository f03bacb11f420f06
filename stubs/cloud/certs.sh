#!/bin/sh
# Stand-in for the program's cloud service (games.example WebService and tracks.example tracks):
# makes its certificates. Usage: certs.sh [folder]   (default ~/.cloud-stand-in-certs)
# Once per folder it makes a local CA (ca.key, ca.pem; its name made unique, so that several
# can be trusted at once) and a server key and certificate for games.example and tracks.example
# signed by it (server.key, server.pem, server.pfx with the password "cloud"). Every run trusts
# the CA in Mono for this user (cert-sync --user) and prints the .pfx path, the stand-in's
# second argument.
set -e
dir="${1:-$HOME/.cloud-stand-in-certs}"
mkdir -p "$dir"
cd "$dir"

if [ ! -f server.pfx ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -sha256 \
        -keyout ca.key -out ca.pem -subj "/CN=Cloud Stand-in Local CA $(od -An -N4 -tx4 /dev/urandom | tr -d " ")" \
        -addext "basicConstraints=critical,CA:TRUE" \
        -addext "keyUsage=critical,keyCertSign,cRLSign" 2>/dev/null
    openssl req -newkey rsa:2048 -nodes -sha256 \
        -keyout server.key -out server.csr -subj "/CN=games.example" 2>/dev/null
    printf '%s\n' \
        "basicConstraints=CA:FALSE" \
        "keyUsage=critical,digitalSignature,keyEncipherment" \
        "extendedKeyUsage=serverAuth" \
        "subjectAltName=DNS:games.example,DNS:tracks.example" > server.ext
    openssl x509 -req -in server.csr -CA ca.pem -CAkey ca.key -CAcreateserial \
        -days 825 -sha256 -extfile server.ext -out server.pem 2>/dev/null
    # Mono reads only the older PKCS12 ciphers, so they are named here.
    openssl pkcs12 -export -inkey server.key -in server.pem -certfile ca.pem \
        -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 \
        -passout pass:cloud -out server.pfx
    rm -f server.csr server.ext ca.srl
fi

cert-sync --user ca.pem >/dev/null
echo "$dir/server.pfx"
