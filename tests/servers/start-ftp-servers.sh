#!/bin/bash
# Starts the FTP, FTPS and SFTP servers of the tests on 127.0.0.1 (run as root).
# Needs Debian's python3-pyftpdlib, python3-openssl, openssh-server and openssl.
# Usage: start-ftp-servers.sh [folder]   (default /srv/ftp-tests; not under /tmp: sshd refuses a chroot below a world-writable folder)
#   FTP 2121, explicit FTPS 2122, implicit FTPS 2990: user ftptest / ftptest, folder <folder>/ftp
#   SFTP 2222: user ftptest / ftptest, folder <folder>/sftp (login's folder);
#              user swifttest / swifttest, chroot <folder>/swift holding /duCLIENT and /versCLIENT
# The certificate is self-signed for localhost and added to Mono's trusted roots: use host "localhost".
set -e
D=${1:-/srv/ftp-tests}
mkdir -p "$D/ftp/duCLIENT" "$D/ftp/versCLIENT" "$D/sftp" "$D/swift/duCLIENT" "$D/swift/versCLIENT" /run/sshd
[ -f "$D/cert.pem" ] || openssl req -x509 -newkey rsa:2048 -nodes -days 365 -subj /CN=localhost \
  -addext subjectAltName=DNS:localhost -keyout "$D/key.pem" -out "$D/cert.pem" 2>/dev/null
cert-sync --quiet "$D/cert.pem" >/dev/null 2>&1 || cert-sync --user "$D/cert.pem" >/dev/null
for U in ftptest swifttest; do
  useradd -M -d "$D/sftp" -s /usr/sbin/nologin $U 2>/dev/null || usermod -d "$D/sftp" $U
  echo "$U:$U" | chpasswd
done
chown ftptest "$D/sftp"; chown root:root "$D/swift"; chmod 755 "$D/swift"; chown swifttest "$D/swift"/*CLIENT
cat > "$D/ftpd.py" <<PY
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import FTPHandler, TLS_FTPHandler
from pyftpdlib.servers import FTPServer
from pyftpdlib.ioloop import IOLoop
a = DummyAuthorizer(); a.add_user("ftptest", "ftptest", "$D/ftp", perm="elradfmw")
class Explicit(TLS_FTPHandler): pass
class Implicit(TLS_FTPHandler):
    def handle(self): self.secure_connection(self.ssl_context)
    def handle_ssl_established(self): TLS_FTPHandler.handle(self)
for h, port in ((FTPHandler, 2121), (Explicit, 2122), (Implicit, 2990)):
    h.authorizer = a; h.certfile = "$D/cert.pem"; h.keyfile = "$D/key.pem"
    FTPServer(("127.0.0.1", port), h, ioloop=IOLoop.instance())
IOLoop.instance().loop()
PY
nohup /usr/bin/python3 "$D/ftpd.py" > "$D/ftpd.log" 2>&1 &
echo $! > "$D/ftpd.pid"
[ -f "$D/ssh_host_ed25519_key" ] || ssh-keygen -q -t ed25519 -N '' -f "$D/ssh_host_ed25519_key"
cat > "$D/sshd_config" <<CFG
ListenAddress 127.0.0.1:2222
HostKey $D/ssh_host_ed25519_key
PidFile $D/sshd.pid
UsePAM no
PasswordAuthentication yes
KbdInteractiveAuthentication no
AllowUsers ftptest swifttest
Subsystem sftp internal-sftp
ForceCommand internal-sftp
Match User swifttest
  ChrootDirectory $D/swift
CFG
/usr/sbin/sshd -f "$D/sshd_config" -E "$D/sshd.log"
for P in 2121 2122 2990 2222; do
  for i in $(seq 50); do (echo > /dev/tcp/127.0.0.1/$P) 2>/dev/null && break; sleep 0.1; done
done
