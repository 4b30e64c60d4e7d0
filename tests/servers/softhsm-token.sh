#!/bin/sh
# Makes a SoftHSM2 token for the PKCS#11 tests: an RSA 2048 key and its self-signed certificate,
# beside four other private keys (IDs 02 to 05). SoftHSM2 lists a token's objects in an order that
# changes from one load of the library to the next.
# usage: softhsm-token.sh FOLDER [PIN]   then: export SOFTHSM2_CONF=FOLDER/softhsm2.conf
# Needs Debian's softhsm2, opensc (pkcs11-tool) and openssl.
set -e
DIR=${1:?usage: softhsm-token.sh FOLDER [PIN]}
PIN=${2:-1234}
MODULE=/usr/lib/softhsm/libsofthsm2.so
rm -rf "$DIR"
mkdir -p "$DIR/tokens"
printf 'directories.tokendir = %s/tokens\nobjectstore.backend = file\nlog.level = ERROR\n' "$DIR" > "$DIR/softhsm2.conf"
export SOFTHSM2_CONF="$DIR/softhsm2.conf"
softhsm2-util --init-token --free --label TESTS --so-pin 87654321 --pin "$PIN" > /dev/null
openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/C=FR/O=Tests/CN=Token Tests" \
    -keyout "$DIR/key.pem" -out "$DIR/cert.pem" 2> /dev/null
openssl pkcs8 -topk8 -nocrypt -in "$DIR/key.pem" -outform DER -out "$DIR/key.der"
openssl x509 -in "$DIR/cert.pem" -outform DER -out "$DIR/cert.der"
pkcs11-tool --module "$MODULE" --login --pin "$PIN" --write-object "$DIR/key.der" --type privkey --id 01 --label key > /dev/null
openssl genrsa 2048 2> /dev/null | openssl pkcs8 -topk8 -nocrypt -outform DER -out "$DIR/other.der"
for ID in 02 03 04 05; do
    pkcs11-tool --module "$MODULE" --login --pin "$PIN" --write-object "$DIR/other.der" --type privkey --id $ID --label other > /dev/null
done
pkcs11-tool --module "$MODULE" --login --pin "$PIN" --write-object "$DIR/cert.der" --type cert --id 01 --label cert > /dev/null
rm -f "$DIR/key.pem" "$DIR/key.der" "$DIR/other.der"
echo "SOFTHSM2_CONF=$DIR/softhsm2.conf"
