#!/bin/bash
# Stand-in environment for this machine only: installs and starts, on 127.0.0.1, the web server
# (HTTP with Basic auth), the SFTP and FTP servers, the address lookup (checkip.dyndns.org) and a
# PDF printer that the client needs. Run as root on Debian 12 without systemd; running it again is
# fine (installed packages are skipped, running servers are reloaded or left running).
# At the end it prints the users, passwords and the SFTP host key as KEY=VALUE lines and writes
# them to /srv/caldalix-server.env as well.

set -euo pipefail

# Fixed users and passwords of this local test setup
SFTP_USER=caldalix
SFTP_PASSWORD=caldalix123
DIR_USER=verzeichnis
DIR_PASSWORD=verzeichnis123

ROOT_DIR=/srv/caldalix
WEB_DIR=$ROOT_DIR/cal/web
ENV_FILE=/srv/caldalix-server.env
HTPASSWD_FILE=/etc/apache2/caldalix.htpasswd
CHECKIP_DIR=/var/www/checkip
SSHD_CONFIG=/etc/ssh/sshd_config_caldalix
FTP_SCRIPT=/usr/local/sbin/caldalix-ftpd.py
FTP_PIDFILE=/run/caldalix-ftp.pid
FTP_LOG=/var/log/caldalix-ftp.log
PYTHON=/usr/bin/python3

PACKAGES="apache2 apache2-utils openssh-server python3-pyftpdlib cups cups-client printer-driver-cups-pdf"

if [ "$(id -u)" != 0 ]; then
    echo "start-servers.sh must run as root" >&2
    exit 1
fi

export DEBIAN_FRONTEND=noninteractive

# Waits until something accepts connections on 127.0.0.1:$1.
wait_port() {
    local i
    for i in $(seq 1 50); do
        if (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; then
            return 0
        fi
        sleep 0.2
    done
    echo "nothing listens on 127.0.0.1:$1" >&2
    return 1
}

# True when the pid in file $1 belongs to a running process.
pid_running() {
    [ -s "$1" ] && kill -0 "$(cat "$1")" 2>/dev/null
}

# ---------------------------------------------------------------- packages
missing=""
for p in $PACKAGES; do
    if [ "$(dpkg-query -W -f='${Status}' "$p" 2>/dev/null)" != "install ok installed" ]; then
        missing="$missing $p"
    fi
done
if [ -n "$missing" ]; then
    echo "Installing:$missing"
    # The package scripts must not start the daemons themselves (no systemd here); this script
    # starts them below with its own configuration.
    made_policy=0
    if [ ! -e /usr/sbin/policy-rc.d ]; then
        printf '#!/bin/sh\nexit 101\n' > /usr/sbin/policy-rc.d
        chmod 755 /usr/sbin/policy-rc.d
        made_policy=1
    fi
    apt-get -o DPkg::Lock::Timeout=600 update
    apt-get -o DPkg::Lock::Timeout=600 install -y --no-install-recommends $missing
    if [ "$made_policy" = 1 ]; then
        rm -f /usr/sbin/policy-rc.d
    fi
fi

# ---------------------------------------------------------------- user and directories
if ! id "$SFTP_USER" >/dev/null 2>&1; then
    useradd --system --user-group --home-dir "$ROOT_DIR" --no-create-home \
        --shell /usr/sbin/nologin "$SFTP_USER"
fi
echo "$SFTP_USER:$SFTP_PASSWORD" | chpasswd

# The chroot directory must belong to root and must not be writable by group or others.
mkdir -p "$WEB_DIR/pdf"
chown root:root "$ROOT_DIR"
chmod 755 "$ROOT_DIR"
# The user writes into cal and cal/web; new files get the group www-data so apache reads them.
chown "$SFTP_USER:www-data" "$ROOT_DIR/cal" "$WEB_DIR" "$WEB_DIR/pdf"
chmod 2755 "$ROOT_DIR/cal" "$WEB_DIR" "$WEB_DIR/pdf"

# ---------------------------------------------------------------- HTTP (apache2)
htpasswd -b -c "$HTPASSWD_FILE" "$DIR_USER" "$DIR_PASSWORD" 2>/dev/null
chown root:www-data "$HTPASSWD_FILE"
chmod 640 "$HTPASSWD_FILE"

cat > "$WEB_DIR/.htaccess" <<EOF
AuthType Basic
AuthName "CALDALIX"
AuthUserFile $HTPASSWD_FILE
Require valid-user
EOF
chown root:www-data "$WEB_DIR/.htaccess"
chmod 644 "$WEB_DIR/.htaccess"

mkdir -p "$CHECKIP_DIR"
cat > "$CHECKIP_DIR/index.shtml" <<'EOF'
<html><head><title>Current IP Check</title></head><body>Current IP Address: <!--#echo var="REMOTE_ADDR" --></body></html>
EOF
chmod 644 "$CHECKIP_DIR/index.shtml"

if ! grep -qE '^[[:space:]]*127\.0\.0\.1[[:space:]]+checkip\.dyndns\.org([[:space:]]|$)' /etc/hosts; then
    echo "127.0.0.1 checkip.dyndns.org" >> /etc/hosts
fi

cat > /etc/apache2/ports.conf <<'EOF'
Listen 127.0.0.1:80
EOF

cat > /etc/apache2/conf-available/caldalix-servername.conf <<'EOF'
ServerName localhost
EOF

cat > /etc/apache2/sites-available/caldalix.conf <<EOF
# First vhost: the default for localhost
<VirtualHost 127.0.0.1:80>
    ServerName localhost
    DocumentRoot $ROOT_DIR
    <Directory $ROOT_DIR>
        # Indexes: the client's back-up fetches every entry of the web directory over HTTP,
        # the pdf folder too, which then comes as its listing.
        Options FollowSymLinks Indexes
        AllowOverride AuthConfig
        Require all granted
        # Freshly uploaded files are served as they are now on disk.
        EnableMMAP Off
        EnableSendfile Off
        Header set Cache-Control "no-cache"
    </Directory>
    ErrorLog \${APACHE_LOG_DIR}/caldalix-error.log
    CustomLog \${APACHE_LOG_DIR}/caldalix-access.log combined
</VirtualHost>

# Address lookup: answers the caller's address
<VirtualHost 127.0.0.1:80>
    ServerName checkip.dyndns.org
    DocumentRoot $CHECKIP_DIR
    <Directory $CHECKIP_DIR>
        Options +Includes
        AllowOverride None
        Require all granted
        DirectoryIndex index.shtml
        AddType text/html .shtml
        AddOutputFilter INCLUDES .shtml
        Header set Cache-Control "no-cache"
    </Directory>
    ErrorLog \${APACHE_LOG_DIR}/caldalix-error.log
    CustomLog \${APACHE_LOG_DIR}/caldalix-access.log combined
</VirtualHost>
EOF

a2enmod -q include headers auth_basic authn_file authz_user >/dev/null
a2dismod -q -f cache_disk cache_socache cache >/dev/null 2>&1 || true
a2enconf -q caldalix-servername >/dev/null
a2dissite -q 000-default >/dev/null 2>&1 || true
a2ensite -q caldalix >/dev/null

apache2ctl configtest
if pid_running /run/apache2/apache2.pid; then
    apache2ctl graceful
else
    rm -f /run/apache2/apache2.pid
    apache2ctl start
fi
wait_port 80

# ---------------------------------------------------------------- SFTP (openssh-server)
mkdir -p /run/sshd
chmod 755 /run/sshd
if [ ! -s /etc/ssh/ssh_host_ed25519_key ]; then
    ssh-keygen -A
fi

cat > "$SSHD_CONFIG" <<EOF
# sshd of the local test setup (started by start-servers.sh)
ListenAddress 127.0.0.1:22
HostKey /etc/ssh/ssh_host_ed25519_key
HostKey /etc/ssh/ssh_host_ecdsa_key
HostKey /etc/ssh/ssh_host_rsa_key
PidFile /run/sshd.pid
UsePAM yes
KbdInteractiveAuthentication no
PasswordAuthentication no
PrintMotd no
Subsystem sftp internal-sftp

Match User $SFTP_USER
    PasswordAuthentication yes
    ChrootDirectory $ROOT_DIR
    ForceCommand internal-sftp -d / -u 0022
    AllowTcpForwarding no
    X11Forwarding no
    PermitTunnel no
EOF

/usr/sbin/sshd -t -f "$SSHD_CONFIG"
if pid_running /run/sshd.pid; then
    # sshd reads its configuration again on SIGHUP
    kill -HUP "$(cat /run/sshd.pid)"
    sleep 0.5
else
    rm -f /run/sshd.pid
    /usr/sbin/sshd -f "$SSHD_CONFIG"
fi
wait_port 22

# ---------------------------------------------------------------- FTP (python3-pyftpdlib)
ftp_new=$(mktemp)
cat > "$ftp_new" <<EOF
# FTP server of the local test setup (started by start-servers.sh)
import os
from pyftpdlib.authorizers import UnixAuthorizer
from pyftpdlib.filesystems import UnixFilesystem
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer

os.umask(0o022)
# The user has no login shell (nologin), hence require_valid_shell=False.
authorizer = UnixAuthorizer(allowed_users=["$SFTP_USER"], require_valid_shell=False)
handler = FTPHandler
handler.authorizer = authorizer
handler.abstracted_fs = UnixFilesystem
handler.passive_ports = range(30000, 30010)
server = FTPServer(("127.0.0.1", 21), handler)
server.serve_forever()
EOF

ftp_changed=0
if ! cmp -s "$ftp_new" "$FTP_SCRIPT"; then
    install -m 644 "$ftp_new" "$FTP_SCRIPT"
    ftp_changed=1
fi
rm -f "$ftp_new"

if pid_running "$FTP_PIDFILE" && [ "$ftp_changed" = 1 ]; then
    kill "$(cat "$FTP_PIDFILE")"
    for i in $(seq 1 25); do
        pid_running "$FTP_PIDFILE" || break
        sleep 0.2
    done
fi
if ! pid_running "$FTP_PIDFILE"; then
    # The user's home is ROOT_DIR, so ftp://localhost/cal/web/... lands in the web directory.
    setsid nohup "$PYTHON" "$FTP_SCRIPT" >> "$FTP_LOG" 2>&1 < /dev/null &
    echo $! > "$FTP_PIDFILE"
fi
wait_port 21

# ---------------------------------------------------------------- printer (cups, cups-pdf)
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
    /usr/sbin/cupsd
    for i in $(seq 1 50); do
        lpstat -r 2>/dev/null | grep -q "is running" && break
        sleep 0.2
    done
fi
if ! lpstat -p PDF >/dev/null 2>&1; then
    ppd=$(lpinfo -m | awk '$1 ~ /CUPS-PDF_opt\.ppd$/ {print $1; exit}')
    if [ -z "$ppd" ]; then
        echo "no CUPS-PDF_opt.ppd in lpinfo -m" >&2
        exit 1
    fi
    lpadmin -p PDF -v cups-pdf:/ -E -m "$ppd"
fi
cupsenable PDF
cupsaccept PDF
lpadmin -d PDF

# ---------------------------------------------------------------- users, passwords, host key
fp=$(ssh-keygen -lf /etc/ssh/ssh_host_ed25519_key.pub | awk '{print $2}')
fp=${fp#SHA256:}
fp=${fp%%=*}
HOSTKEY="ssh-ed25519 255 $fp"

cat > "$ENV_FILE" <<EOF
CALDALIX_SFTP_USER=$SFTP_USER
CALDALIX_SFTP_PASSWORD=$SFTP_PASSWORD
CALDALIX_DIR_USER=$DIR_USER
CALDALIX_DIR_PASSWORD=$DIR_PASSWORD
CALDALIX_HOSTKEY="$HOSTKEY"
CALDALIX_WEB=http://localhost/cal/web
EOF
chmod 644 "$ENV_FILE"
cat "$ENV_FILE"
