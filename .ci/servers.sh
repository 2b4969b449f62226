#!/bin/bash
# Local servers for runs and tests of the transfer screens (frmFTP2Welveto/ftp.vb and frmsFtp):
# an FTP server (vsftpd) on 127.0.0.1:21 and an SSH server with SFTP (OpenSSH) on 127.0.0.1:22,
# both for one local user with a folder of its own. Run as root on Debian 12; running it again
# changes nothing. Returns once both ports accept connections.
# Usage: bash .ci/servers.sh   (user/password: FTP_USER/FTP_PASS, default gardavan/gardavan)
set -euo pipefail
FTP_USER=${FTP_USER:-gardavan}
FTP_PASS=${FTP_PASS:-gardavan}

if ! command -v vsftpd >/dev/null || [ ! -x /usr/sbin/sshd ]; then
    # Keep the packages' own service scripts from starting them on every address.
    [ -e /usr/sbin/policy-rc.d ] || { printf '#!/bin/sh\nexit 101\n' > /usr/sbin/policy-rc.d; chmod +x /usr/sbin/policy-rc.d; trap 'rm -f /usr/sbin/policy-rc.d' EXIT; }
    export DEBIAN_FRONTEND=noninteractive
    apt-get update -qq
    apt-get install -y -qq --no-install-recommends vsftpd openssh-server >/dev/null
fi

# The user and its folder: FTP shows the folder as "/", SFTP starts in it.
id "$FTP_USER" >/dev/null 2>&1 || useradd -M -d "/home/$FTP_USER" -s /bin/bash "$FTP_USER"
echo "$FTP_USER:$FTP_PASS" | chpasswd
HOME_DIR=$(getent passwd "$FTP_USER" | cut -d: -f6)
mkdir -p "$HOME_DIR" && chown "$FTP_USER:" "$HOME_DIR"

up() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }

if ! up 21; then
    cat > /etc/vsftpd-gardavan.conf <<CONF
listen=YES
listen_ipv6=NO
listen_address=127.0.0.1
listen_port=21
background=YES
anonymous_enable=NO
local_enable=YES
write_enable=YES
local_umask=022
chroot_local_user=YES
allow_writeable_chroot=YES
pasv_enable=YES
pasv_address=127.0.0.1
pasv_min_port=40000
pasv_max_port=40100
seccomp_sandbox=NO
isolate=NO
isolate_network=NO
secure_chroot_dir=/var/run/vsftpd/empty
pam_service_name=vsftpd
userlist_enable=YES
userlist_deny=NO
userlist_file=/etc/vsftpd-gardavan.users
CONF
    echo "$FTP_USER" > /etc/vsftpd-gardavan.users
    mkdir -p /var/run/vsftpd/empty
    vsftpd /etc/vsftpd-gardavan.conf
fi

if ! up 22; then
    ssh-keygen -A >/dev/null
    mkdir -p /run/sshd
    /usr/sbin/sshd -o ListenAddress=127.0.0.1 -o Port=22 -o PasswordAuthentication=yes \
        -o "AllowUsers $FTP_USER"
fi

for i in $(seq 60); do
    up 21 && up 22 && { echo "servers.sh: ftp 127.0.0.1:21 and sftp 127.0.0.1:22 up for $FTP_USER ($HOME_DIR)"; exit 0; }
    sleep 0.5
done
echo "servers.sh: servers did not come up" >&2
exit 1
