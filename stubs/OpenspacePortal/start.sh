#!/usr/bin/env bash
# Starts the portal web-service stand-in (OpenspacePortal.exe, see modPortal.vb) on 127.0.0.1 for the partner log-in
# given, and writes the service's address first (https://localhost:<port>/fileservices.svc), the value 008's start
# takes as OPENSPACE_SERVICE_URL. On the first start it makes its certificate for localhost in its data folder; the
# certificate (portal.pem) is trusted for this user (cert-sync --user) so that Mono's TLS accepts the listener.
#
# Usage: stubs/OpenspacePortal/start.sh <partner username> <partner password> [port]
#   OPENSPACE_PORTAL_DATA  its data folder (clients, files, portal.xml), default $HOME/OpenspacePortal
set -euo pipefail

HERE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
DATA="${OPENSPACE_PORTAL_DATA:-$HOME/OpenspacePortal}"
EXE="$HERE/bin/Debug/net48/OpenspacePortal.exe"
mkdir -p "$DATA"
[ -f "$EXE" ] || dotnet build "$HERE/OpenspacePortal.vbproj" >&2

if [ ! -f "$DATA/portal.pfx" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=localhost -addext subjectAltName=DNS:localhost \
        -keyout "$DATA/portal.key" -out "$DATA/portal.pem" 2>/dev/null
    # Mono reads a PKCS#12 file with the older ciphers only.
    openssl pkcs12 -export -in "$DATA/portal.pem" -inkey "$DATA/portal.key" -out "$DATA/portal.pfx" -passout pass: \
        -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1
fi
cert-sync --quiet --user "$DATA/portal.pem"

exec mono "$EXE" "$DATA" "${3:-0}" "$1" "$2"
