#!/bin/sh
# Local FTP server standing in for the web-mode FTP server the program sends and fetches its
# fingerprint store through (rut_ftp / usu_ftp / pass_ftp: EnviarArchivoFTP in src/Form1.AlmacenHuellas.vb,
# DescargarArchivoFTP in src/Form1.Identificacion.vb).
# Debian's vsftpd on 127.0.0.1:21, one local user whose home folder is its FTP root, uploads allowed.
# Usage (as root): sh stubs/ftp_local.sh USER PASSWORD [FOLDER]   (FOLDER defaults to /srv/ftp_USER)
# Then in CrearBD (web mode): route ftp://localhost/ (ending in a slash), user USER, password PASSWORD.
set -e
USU="$1"; CLAVE="$2"; CARPETA="${3:-/srv/ftp_$1}"
[ -n "$USU" ] && [ -n "$CLAVE" ] || { echo "usage: $0 USER PASSWORD [FOLDER]" >&2; exit 2; }
command -v vsftpd >/dev/null || apt-get install -y vsftpd
id "$USU" >/dev/null 2>&1 || useradd -d "$CARPETA" -s /bin/sh "$USU"
echo "$USU:$CLAVE" | chpasswd
mkdir -p "$CARPETA" /var/run/vsftpd/empty
chown "$USU" "$CARPETA"
cat > /etc/vsftpd-ralrotor.conf <<CONF
listen=YES
listen_address=127.0.0.1
background=YES
anonymous_enable=NO
local_enable=YES
write_enable=YES
local_umask=022
chroot_local_user=YES
allow_writeable_chroot=YES
secure_chroot_dir=/var/run/vsftpd/empty
pam_service_name=vsftpd
seccomp_sandbox=NO
ssl_enable=NO
pasv_enable=YES
pasv_min_port=30000
pasv_max_port=30100
CONF
vsftpd /etc/vsftpd-ralrotor.conf
echo "vsftpd on ftp://localhost/ (user $USU, folder $CARPETA)"
