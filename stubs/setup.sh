# Sourced by start.sh and test.sh: installs what a new machine lacks, builds the stand-ins of
# stubs/ (libwininet.so for wininet.dll, the catalog server) and points sitecatalog.example at
# this machine (a hosts entry and a self-signed certificate that Mono trusts).
# start_server and stop_server start and end the catalog server on 127.0.0.1:443.
set -e
root=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
stubs=$root/stubs
missing=()
command -v mono >/dev/null || missing+=(mono-complete)
command -v Xvfb >/dev/null || missing+=(xvfb)
command -v openssl >/dev/null || missing+=(openssl)
command -v gcc >/dev/null || missing+=(gcc)
if [ ${#missing[@]} -gt 0 ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${missing[@]}" >/dev/null
fi

mkdir -p "$stubs/bin"
gcc -shared -fPIC -O2 -o "$stubs/bin/libwininet.so" "$stubs/wininet.c"
export LD_LIBRARY_PATH=$stubs/bin${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}

grep -q '^127\.0\.0\.1[[:space:]]\+sitecatalog\.example' /etc/hosts || echo '127.0.0.1 sitecatalog.example' >> /etc/hosts
if [ ! -f "$stubs/bin/cert.pem" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 365 -subj /CN=sitecatalog.example \
    -addext subjectAltName=DNS:sitecatalog.example \
    -keyout "$stubs/bin/key.pem" -out "$stubs/bin/cert.pem" 2>/dev/null
fi
# cert-sync makes the user store hold just this certificate; a stale one of the same name (from
# another checkout) would make it drop the file it has just written, so that one goes first.
rm -f "$HOME/.config/.mono/new-certs/Trust/$(openssl x509 -hash -noout -in "$stubs/bin/cert.pem")".*
cert-sync --quiet --user "$stubs/bin/cert.pem"

dotnet build -nologo -v q -c Release -o "$stubs/bin/server" "$stubs/CatalogServer" >/dev/null

start_server() {
  dotnet "$stubs/bin/server/CatalogServer.dll" "$stubs/catalog.json" "$stubs/bin/cert.pem" \
    "$stubs/bin/key.pem" "$stubs/screenshot.png" >"$stubs/bin/server.log" 2>&1 &
  server_pid=$!
  for _ in $(seq 50); do
    (exec 3<>/dev/tcp/127.0.0.1/443) 2>/dev/null && return 0
    sleep 0.2
  done
  echo "the catalog server did not start: see $stubs/bin/server.log" >&2
  return 1
}

stop_server() {
  [ -z "${server_pid:-}" ] || kill "$server_pid" 2>/dev/null || true
  server_pid=
}
