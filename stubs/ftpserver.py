# Stand-in for the update FTP server: Debian's pyftpdlib serving FOLDER on 127.0.0.1:PORT for one
# user. SIZE is answered in ASCII mode too, since Mono's FtpWebRequest sends no TYPE I before it.
# Usage: /usr/bin/python3 ftpserver.py PORT USER PASSWORD FOLDER
import sys
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer


class Handler(FTPHandler):
    def ftp_SIZE(self, path):
        current, self._current_type = self._current_type, 'i'
        try:
            return FTPHandler.ftp_SIZE(self, path)
        finally:
            self._current_type = current


port, user, password, folder = sys.argv[1:5]
Handler.authorizer = DummyAuthorizer()
Handler.authorizer.add_user(user, password, folder, perm='elr')
FTPServer(('127.0.0.1', int(port)), Handler).serve_forever()
