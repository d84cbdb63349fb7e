#!/usr/bin/env bash
# Starts the stand-ins for the support servers, which can't be reached here (safe to run twice):
# - FTP: Debian's pyftpdlib on 127.0.0.1:21 for lorvetor.example, uploads land in /srv/lorvetor/ftp/FTP/TroubleShooting/.
# - SMTP: smtp.py beside this script on Debian's aiosmtpd, localhost:2525 with STARTTLS and :2526 with a login;
#   mail lands in /srv/lorvetor/Maildir.
set -e
here=$(dirname "$(readlink -f "$0")")
export DEBIAN_FRONTEND=noninteractive
pkgs="python3-pyftpdlib python3-aiosmtpd openssl ca-certificates-mono"
apt-get install -y -q $pkgs >/dev/null 2>&1 || { apt-get update -q && apt-get install -y -q $pkgs; } >/dev/null
grep -q "^127.0.0.1 lorvetor.example$" /etc/hosts || echo "127.0.0.1 lorvetor.example" >> /etc/hosts
mkdir -p /srv/lorvetor/ftp/FTP/TroubleShooting
pgrep -f "pyftpdlib -i 127.0.0.1" >/dev/null || nohup /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 21 -w \
  -d /srv/lorvetor/ftp -u TroubleShooting -P "<ftp-password>" >/tmp/lorvetor-ftp.log 2>&1 &
cd /srv/lorvetor
if [ ! -f smtp.crt ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=localhost -keyout smtp.key -out smtp.crt 2>/dev/null
  # Mono's store drops a trusted certificate of the same subject instead of replacing it.
  rm -f ~/.config/.mono/new-certs/Trust/"$(openssl x509 -hash -noout -in smtp.crt)".0
  cert-sync --user smtp.crt >/dev/null
fi
pgrep -f "$here/smtp.py" >/dev/null || nohup /usr/bin/python3 "$here/smtp.py" \
  /srv/lorvetor/Maildir smtp.crt smtp.key user@example.org smtp-password >/tmp/lorvetor-smtp.log 2>&1 &
sleep 1
