#!/usr/bin/env bash
# Starts the portals' stand-in (Portail.vb) on https://*:443/ for www.portail-l.example and
# www.portail-s.example, serving this folder; a running one is stopped first.
set -e
cd "$(dirname "$0")"
# Mono's TLS server resets every connection when the key's private exponent is shorter than its
# modulus (256 bytes): such a key is made again.
exposant() {
  openssl rsa -in key.pem -text -noout | awk '/^privateExponent/ {d = 1; next} /^prime1/ {d = 0}
    d {gsub(/[ :]/, ""); s = s $0} END {sub(/^00/, "", s); print length(s) / 2}'
}
until [ -f cert.pem ] && [ "$(exposant)" = 256 ]; do
  openssl req -x509 -newkey rsa:2048 -nodes -keyout key.pem -out cert.pem -days 3650 -subj "/CN=www.portail-l.example" \
    -addext "subjectAltName=DNS:www.portail-l.example,DNS:www.portail-s.example" 2>/dev/null
done
mkdir -p ~/.config/.mono/httplistener
openssl x509 -in cert.pem -outform DER -out ~/.config/.mono/httplistener/443.cer
openssl rsa -in key.pem -outform PVK -pvk-none -out ~/.config/.mono/httplistener/443.pvk 2>/dev/null
# cert-sync --user replaces the user's stores, but drops a new certificate whose subject an old one
# shares: they are emptied first.
rm -rf ~/.config/.mono/certs ~/.config/.mono/new-certs
cert-sync --quiet --user cert.pem
grep -q "www.portail-l.example" /etc/hosts || echo "127.0.0.1 www.portail-l.example www.portail-s.example" >> /etc/hosts
dotnet build portail.vbproj -v q -nologo -o bin/out
pkill -f "bin/out/portail.exe" || true
nohup mono bin/out/portail.exe "$PWD" > portail.log 2>&1 &
for i in $(seq 50); do
  curl -sk -o /dev/null https://www.portail-l.example/ && exit 0
  sleep 0.2
done
echo "the portal's stand-in does not answer (stubs/portail/portail.log)" >&2
exit 1
