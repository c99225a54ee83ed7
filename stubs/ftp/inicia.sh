#!/usr/bin/env bash
# Starts the FTP server that stands where version control publishes files (Debian's vsftpd, needs root):
# local user sppfftp / sppfftp, files in /srv/ftp/sppf, listening on 127.0.0.1:2121 (see vsftpd.conf).
set -euo pipefail
cd "$(dirname "$0")"
id sppfftp >/dev/null 2>&1 || useradd -M -d /srv/ftp/sppf -s /bin/bash sppfftp
echo 'sppfftp:sppfftp' | chpasswd
mkdir -p /srv/ftp/sppf /var/run/vsftpd/empty
chown sppfftp: /srv/ftp/sppf
ss -ltn | grep -q "127.0.0.1:2121 " || /usr/sbin/vsftpd "$PWD/vsftpd.conf"
