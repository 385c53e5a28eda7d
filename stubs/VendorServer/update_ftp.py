#!/usr/bin/python3
# Stand-in for the vendor's FTP update server: FrmSet_SoftUpdate reads update_fx.txt and the update
# package from the built-in OCEAN_ftp_ftppath (ftp://updatehost.example/httpdocs/progam/) with the built-in
# login. pyftpdlib (Debian python3-pyftpdlib, so Debian's python3) on loopback, one read-only user, and
# SIZE answered in ASCII mode too, as vsftpd and IIS do: the update reads the file size (GetFileSize) on a
# fresh connection, which is in ASCII mode.
#   /usr/bin/python3 update_ftp.py ROOT USER PASSWORD [PORT]     (PORT: 21 if none)
# It prints "port N" once listening; ROOT/httpdocs/progam/ holds the files the update reads.
import sys
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer

class H(FTPHandler):
    def ftp_SIZE(self, path):
        t, self._current_type = self._current_type, 'i'
        try: return FTPHandler.ftp_SIZE(self, path)
        finally: self._current_type = t

a = DummyAuthorizer(); a.add_user(sys.argv[2], sys.argv[3], sys.argv[1], perm='elr'); H.authorizer = a
srv = FTPServer(('127.0.0.1', int(sys.argv[4]) if len(sys.argv) > 4 else 21), H)
print("port %d" % srv.address[1], flush=True)
srv.serve_forever()
