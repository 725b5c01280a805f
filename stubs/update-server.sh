#!/usr/bin/env bash
# Stand-in helper (not part of the program): makes the certificate of the stand-in update server
# once, trusts it for Mono in the current XDG_CONFIG_HOME, builds stubs/UpdateServer when needed and
# starts it on a loopback port. Prints the server's pid once it listens.
# Usage: stubs/update-server.sh PORT LOG-FILE [RELEASE-EXE [NOTES]]
set -u
here=$(cd "$(dirname "$0")" && pwd)
dir=${XDG_CONFIG_HOME:-$HOME/.config}/zam-update-server
if [ ! -f "$dir/cert.pfx" ]; then
  mkdir -p "$dir"
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=api.vendor.example" \
    -addext "subjectAltName=DNS:api.vendor.example,DNS:www.zam-tools.example" \
    -keyout "$dir/key.pem" -out "$dir/cert.pem" 2>/dev/null
  openssl pkcs12 -export -in "$dir/cert.pem" -inkey "$dir/key.pem" -out "$dir/cert.pfx" -passout pass: \
    -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1
  cert-sync --user "$dir/cert.pem" >/dev/null
fi
server=$here/UpdateServer/bin/Debug/net48/UpdateServer.exe
[ -f "$server" ] || dotnet build "$here/UpdateServer" -v q -nologo >/dev/null
port=$1; shift
mono "$server" "$port" "$dir/cert.pfx" "$@" >>"$dir/server.out" 2>&1 &
pid=$!
for _ in $(seq 50); do
  (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null && break
  sleep 0.2
done
echo "$pid"
