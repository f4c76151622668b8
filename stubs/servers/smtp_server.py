#!/usr/bin/env python3
"""Stand-in SMTP server for the mail the WeldeNex program sends (ModelPurchase._sendEmail, which
talks to smtp.zoho.com).

Speaks SMTP (EHLO/HELO, AUTH LOGIN and PLAIN, MAIL, RCPT, DATA, RSET, NOOP, QUIT) on
127.0.0.1:$STUB_SMTP_PORT (default 8025), and STARTTLS (for the library's clsSendMail, which always
asks for SSL) when $STUB_SMTP_CERT names a PEM file with a certificate and its key (start.sh makes a
self-signed one). Users and passwords come from data/smtp.json: a wrong
password gets 535, mail without signing in 530, and a signed-in user sending as someone else 553
(as Zoho does). Each accepted message is written to $WELDENEX_MAIL_DIR (default /tmp/weldenex-mail)
as <time>-<n>.eml, with X-Envelope-From / X-Envelope-To lines before the message as received.
"""
import base64
import itertools
import json
import os
import re
import socketserver
import ssl
import time

HERE = os.path.dirname(os.path.abspath(__file__))
MAIL_DIR = os.environ.get("WELDENEX_MAIL_DIR", "/tmp/weldenex-mail")
CERT = os.environ.get("STUB_SMTP_CERT", "")
_seq = itertools.count(1)


def _users():
    with open(os.path.join(HERE, "data", "smtp.json"), encoding="utf-8") as f:
        return json.load(f)["users"]


def _address(arg):
    m = re.search(r"<([^>]*)>", arg)
    return (m.group(1) if m else arg.split(":", 1)[-1]).strip()


class Session(socketserver.StreamRequestHandler):
    def reply(self, line):
        self.wfile.write((line + "\r\n").encode("utf-8"))
        self.wfile.flush()

    def readline(self):
        line = self.rfile.readline()
        if not line:
            raise ConnectionError
        return line.decode("utf-8", "replace").rstrip("\r\n")

    def check(self, user, password):
        return user in _users() and _users()[user] == password

    def handle(self):
        user, sender, rcpts = None, None, []
        self.reply("220 127.0.0.1 WeldeNex SMTP stand-in ready")
        try:
            while True:
                line = self.readline()
                cmd, _, arg = line.partition(" ")
                cmd = cmd.upper()
                if cmd == "EHLO":
                    self.reply("250-127.0.0.1 Hello " + arg)
                    if CERT and not isinstance(self.connection, ssl.SSLSocket):
                        self.reply("250-STARTTLS")
                    self.reply("250-AUTH LOGIN PLAIN")
                    self.reply("250-8BITMIME")
                    self.reply("250 SIZE 10485760")
                elif cmd == "HELO":
                    self.reply("250 127.0.0.1 Hello " + arg)
                elif cmd == "STARTTLS" and CERT:
                    self.reply("220 Ready to start TLS")
                    ctx = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
                    ctx.load_cert_chain(CERT)
                    # Mono's SmtpClient offers TLS 1.0 only.
                    ctx.minimum_version = ssl.TLSVersion.TLSv1
                    ctx.set_ciphers("DEFAULT:@SECLEVEL=0")
                    self.connection = ctx.wrap_socket(self.connection, server_side=True)
                    self.rfile = self.connection.makefile("rb")
                    self.wfile = self.connection.makefile("wb")
                    user, sender, rcpts = None, None, []
                elif cmd == "AUTH":
                    mech, _, initial = arg.partition(" ")
                    mech = mech.upper()
                    if mech == "PLAIN":
                        if not initial:
                            self.reply("334 ")
                            initial = self.readline()
                        try:
                            _, u, p = base64.b64decode(initial).decode("utf-8").split("\0")
                        except Exception:
                            u = p = None
                    elif mech == "LOGIN":
                        if initial:
                            u = base64.b64decode(initial).decode("utf-8", "replace")
                        else:
                            self.reply("334 " + base64.b64encode(b"Username:").decode())
                            u = base64.b64decode(self.readline()).decode("utf-8", "replace")
                        self.reply("334 " + base64.b64encode(b"Password:").decode())
                        p = base64.b64decode(self.readline()).decode("utf-8", "replace")
                    else:
                        self.reply("504 Unrecognized authentication type")
                        continue
                    if self.check(u, p):
                        user = u
                        self.reply("235 Authentication successful")
                    else:
                        self.reply("535 Authentication Failed")
                elif cmd == "MAIL":
                    addr = _address(arg)
                    if user is None:
                        self.reply("530 Authentication required")
                    elif addr.lower() != user.lower():
                        self.reply("553 Sender is not allowed to relay emails")
                    else:
                        sender, rcpts = addr, []
                        self.reply("250 Ok")
                elif cmd == "RCPT":
                    if sender is None:
                        self.reply("503 Need MAIL command")
                    else:
                        rcpts.append(_address(arg))
                        self.reply("250 Ok")
                elif cmd == "DATA":
                    if not rcpts:
                        self.reply("503 Need RCPT command")
                        continue
                    self.reply("354 End data with <CR><LF>.<CR><LF>")
                    lines = []
                    while True:
                        l = self.readline()
                        if l == ".":
                            break
                        lines.append(l[1:] if l.startswith("..") else l)
                    os.makedirs(MAIL_DIR, exist_ok=True)
                    name = "%s-%d-%d.eml" % (time.strftime("%Y%m%d-%H%M%S"), os.getpid(), next(_seq))
                    with open(os.path.join(MAIL_DIR, name), "w", encoding="utf-8") as f:
                        f.write("X-Envelope-From: %s\r\nX-Envelope-To: %s\r\n" % (sender, ", ".join(rcpts)))
                        f.write("\r\n".join(lines) + "\r\n")
                    sender, rcpts = None, []
                    self.reply("250 Ok: queued as " + name)
                elif cmd == "RSET":
                    sender, rcpts = None, []
                    self.reply("250 Ok")
                elif cmd == "NOOP":
                    self.reply("250 Ok")
                elif cmd == "QUIT":
                    self.reply("221 Bye")
                    return
                else:
                    self.reply("502 Command not implemented")
        except ConnectionError:
            return


class Server(socketserver.ThreadingTCPServer):
    allow_reuse_address = True
    daemon_threads = True


if __name__ == "__main__":
    port = int(os.environ.get("STUB_SMTP_PORT", "8025"))
    print("stand-in SMTP server on 127.0.0.1:%d, mail kept in %s" % (port, MAIL_DIR), flush=True)
    Server(("127.0.0.1", port), Session).serve_forever()
