#!/usr/bin/python3
# Stand-in for the Windows FTP server the Agent's machine runs: serves, on Debian's pyftpdlib, the
# users that stubs/ftcadd.exe / ftcmod.exe / ftcdel.exe keep in $UIC_FTP_USERS (default
# ~/.config/uicrawler/ftpusers; "user<tab>password<tab>folder" lines, re-read at each login).
# A user's FTP root is <folder>/<user>, made if missing. LIST lines have the size in columns 30-42,
# the date in 44-55 and the name from 57, as the Client reads them. Port 21, or $UIC_FTP_PORT.
import os
from pyftpdlib.authorizers import DummyAuthorizer, AuthenticationFailed
from pyftpdlib.filesystems import AbstractedFS
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer

USERS = os.environ.get("UIC_FTP_USERS") or os.path.expanduser("~/.config/uicrawler/ftpusers")


class Authorizer(DummyAuthorizer):
    def validate_authentication(self, username, password, handler):
        users = {}
        try:
            with open(USERS, encoding="utf-8") as f:
                for line in f:
                    u, p, d = (line.rstrip("\r\n").split("\t") + ["", ""])[:3]
                    users[u] = (p, d)
        except OSError:
            pass
        if username not in users or users[username][0] != password:
            raise AuthenticationFailed("Authentication failed.")
        home = os.path.join(users[username][1] or ".", username)
        try:
            os.makedirs(home, exist_ok=True)
        except OSError as e:
            raise AuthenticationFailed("Cannot make the user's folder: %s" % e)
        if self.has_user(username):
            self.remove_user(username)
        self.add_user(username, "", os.path.abspath(home), perm="elradfmwMT")


class FS(AbstractedFS):
    def format_list(self, basedir, listing, ignore_err=True):
        for line in super().format_list(basedir, listing, ignore_err):
            # pyftpdlib: "perms links owner group size Mon dd hh:mm|yyyy name" (name at column 55)
            f = line.decode("utf8").split(None, 8)
            yield ("%s %3s %-8.8s %-5.5s %13s %s %s %5s %s" % tuple(f)).encode("utf8")


handler = FTPHandler
handler.authorizer = Authorizer()
handler.abstracted_fs = FS
handler.banner = "UICrawler FTP stand-in ready."
FTPServer(("0.0.0.0", int(os.environ.get("UIC_FTP_PORT", "21"))), handler).serve_forever()
