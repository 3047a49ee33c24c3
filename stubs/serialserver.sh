#!/usr/bin/env bash
# Stand-in for the serial server, a licence server: it allows no serial, so every
# serial is refused. It serves a fresh copy of serials.example/ (allowedserials.txt
# always empty) over HTTP and takes FTP uploads into the folder above it, both on
# 127.0.0.1, runs the command it is given with SERIALS_URL and SERIALS_FTP_URL
# pointing at it, and stops with that command.
here=$(cd "$(dirname "$0")" && pwd)
root=$(mktemp -d)
cp -r "$here/serials.example" "$root/"
: > "$root/serials.example/allowedserials.txt"
/usr/bin/python3 -m http.server -b 127.0.0.1 -d "$root/serials.example" 18080 >/dev/null 2>&1 &
http_pid=$!
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 18021 -w -d "$root" \
    -u FTP_USER_PLACEHOLDER -P FTP_PASSWORD_PLACEHOLDER >/dev/null 2>&1 &
ftp_pid=$!
trap 'kill $http_pid $ftp_pid; rm -rf "$root"' EXIT
for port in 18080 18021; do
    until (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null; do sleep 0.2; done
done
export SERIALS_URL=http://127.0.0.1:18080/ SERIALS_FTP_URL=ftp://127.0.0.1:18021/serials.example/
"$@"
