#!/usr/bin/env bash
# Starts the stand-in update server (stubs/UpdateServer) for the programs' "Check for updates".
#   stubs/update-server.sh newer|same|none [programs folder, default bin/] [seconds to run, default until stopped]
# newer/same: netsims.xml offers each program a version above / equal to its own; none: the name is
# pointed here but nothing answers (as when no server is reachable).
# The programs fetch https://updates.example/CE-Updates/SE/netsims.xml; so that they reach the
# stand-in without changing that URL, this script (as root) makes a local certificate authority and
# a certificate for updates.example (openssl), makes the system and Mono trust the authority
# (update-ca-certificates, whose hook from Debian's ca-certificates-mono runs cert-sync), points
# updates.example at 127.0.0.1 in /etc/hosts, builds the server if needed and runs it on
# 127.0.0.1:443 in the foreground (stop it with Ctrl+C or kill; it never contacts another host).
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
repo="$(dirname "$here")"
mode="${1:?usage: update-server.sh newer|same|none [programs folder] [seconds]}"
programs="$(cd "${2:-$repo/bin}" && pwd)"
seconds="${3:-0}"
host=updates.example
state="$repo/bin/update-server"
mkdir -p "$state"
# One stand-in at a time on this machine (tests of several programs may start it at once): the lock
# is held until the server (which inherits it) ends.
exec 9>/tmp/update-server-stand-in.lock
flock -w 120 9

if [ ! -f "$state/server.pfx" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=Update server stand-in CA" \
    -addext "basicConstraints=critical,CA:TRUE" -keyout "$state/ca.key" -out "$state/ca.crt" 2>/dev/null
  openssl req -newkey rsa:2048 -nodes -subj "/CN=$host" -keyout "$state/server.key" -out "$state/server.csr" 2>/dev/null
  printf 'subjectAltName=DNS:%s\nextendedKeyUsage=serverAuth\n' "$host" > "$state/server.ext"
  openssl x509 -req -in "$state/server.csr" -CA "$state/ca.crt" -CAkey "$state/ca.key" -CAcreateserial \
    -days 3650 -extfile "$state/server.ext" -out "$state/server.crt" 2>/dev/null
  openssl pkcs12 -export -passout pass: -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1 -inkey "$state/server.key" -in "$state/server.crt" -out "$state/server.pfx"
fi
# The system's list of authorities gets the stand-in's; update-ca-certificates then hands the whole
# list to Mono (its hook runs cert-sync, which keeps only what the list holds).
trusted=/usr/local/share/ca-certificates/update-server-stand-in.crt
if ! cmp -s "$state/ca.crt" "$trusted"; then
  cp "$state/ca.crt" "$trusted"
  update-ca-certificates >/dev/null 2>&1
fi
grep -qE "^127\.0\.0\.1[[:space:]]+$host\$" /etc/hosts || echo "127.0.0.1 $host" >> /etc/hosts

if [ "$mode" = none ]; then
  echo "update server stand-in: none ($host answers nothing)"
  [ "$seconds" = 0 ] && exec sleep infinity
  exec sleep "$seconds"
fi
server="$here/UpdateServer/bin/UpdateServer.exe"
[ -f "$server" ] || dotnet build "$here/UpdateServer/UpdateServer.vbproj" >/dev/null
exec mono "$server" "$mode" "$state/server.pfx" "$programs" "$seconds"
