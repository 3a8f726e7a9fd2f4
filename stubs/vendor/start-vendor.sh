#!/bin/sh
# Stand-in for the template vendor's servers (they can't be had here): Debian's python3-pyftpdlib
# lists, and Python's http.server serves, the sample content in myphotoalbum/ beside this file,
# on 127.0.0.1. The vendor's two host names point at 127.0.0.1 in the hosts file. Run as root.
dir=$(cd "$(dirname "$0")" && pwd)
for host in www.albumvendor.example ftp.albumvendor.example; do
    grep -q " $host\$" /etc/hosts || echo "127.0.0.1 $host" >> /etc/hosts
done
pgrep -f "pyftpdlib -i 127.0.0.1" >/dev/null ||
    setsid /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 21 -d "$dir" -u FTP_USER -P FTP_PASSWORD >/dev/null 2>&1 < /dev/null &
pgrep -f "http.server 80 --bind 127.0.0.1" >/dev/null ||
    setsid /usr/bin/python3 -m http.server 80 --bind 127.0.0.1 -d "$dir" >/dev/null 2>&1 < /dev/null &
for i in $(seq 40); do
    /usr/bin/python3 -c "import socket; [socket.create_connection(('127.0.0.1', p), 1).close() for p in (21, 80)]" 2>/dev/null && exit 0
    sleep 0.25
done
echo "vendor stand-in did not start" >&2; exit 1
