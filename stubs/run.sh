#!/usr/bin/env bash
# Runs a command (a program or the tests) with the stand-ins of stubs/, in a scratch folder of its
# own that is removed at the end: HOME, MONO_REGISTRY_PATH, Temp and SystemDrive point into it,
# MONO_IOMAP=all, stubs/bin comes first on PATH, and the download server stand-in runs on a loopback
# port as the HTTP proxy, with a certificate made here with openssl and trusted with cert-sync.
# Build first with build.sh. Usage: stubs/run.sh COMMAND [ARGS...]
set -euo pipefail
stubs=$(cd "$(dirname "$0")" && pwd)
scratch=$(mktemp -d "${TMPDIR:-/tmp}/raldetro-run.XXXXXX")
server=""
trap '[ -n "$server" ] && kill "$server" 2>/dev/null; rm -rf "$scratch"' EXIT
export HOME=$scratch/home MONO_REGISTRY_PATH=$scratch/registry MONO_IOMAP=all
export Temp=$scratch/temp SystemDrive=$scratch/drive
export PATH=$stubs/bin:$PATH
mkdir -p "$HOME" "$MONO_REGISTRY_PATH" "$Temp" "$SystemDrive"
names=DNS:www.kitportal.example,DNS:www.connectivity-check.example,DNS:www.deploykit.example
openssl req -x509 -newkey rsa:2048 -nodes -days 2 -subj "/CN=download server stand-in" \
    -addext "subjectAltName=$names" -addext "basicConstraints=critical,CA:TRUE" \
    -keyout "$scratch/key.pem" -out "$scratch/cert.pem" 2>/dev/null
openssl pkcs12 -export -in "$scratch/cert.pem" -inkey "$scratch/key.pem" -out "$scratch/server.pfx" -passout pass: \
    -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1
cert-sync --quiet --user "$scratch/cert.pem" >/dev/null
mono "$stubs/bin/DownloadServer.exe" "$scratch/server.pfx" "$stubs/bin/Deployment_IumKit_x64_SFX.exe" > "$scratch/server.log" 2>&1 &
server=$!
for _ in $(seq 50); do [ -s "$scratch/server.log" ] && break; sleep 0.1; done
export http_proxy=http://127.0.0.1:$(head -n 1 "$scratch/server.log")/
unset https_proxy HTTPS_PROXY no_proxy NO_PROXY
"$@"
