#!/usr/bin/env bash
# Starts the stand-ins for the support servers, which can't be reached here (safe to run twice):
# - FTP: Debian's pyftpdlib on 127.0.0.1:21 for lorvetor.example, uploads land in /srv/lorvetor/ftp/FTP/TroubleShooting/.
set -e
pkgs=""
for p in python3-pyftpdlib; do dpkg -s $p >/dev/null 2>&1 || pkgs="$pkgs $p"; done
[ -z "$pkgs" ] || { apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $pkgs; } >/dev/null
grep -q "^127.0.0.1 lorvetor.example$" /etc/hosts || echo "127.0.0.1 lorvetor.example" >> /etc/hosts
mkdir -p /srv/lorvetor/ftp/FTP/TroubleShooting
pgrep -f "pyftpdlib -i 127.0.0.1" >/dev/null || nohup /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 21 -w \
  -d /srv/lorvetor/ftp -u TroubleShooting -P "<ftp-password>" >/tmp/lorvetor-ftp.log 2>&1 &
sleep 1
