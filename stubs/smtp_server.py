#!/usr/bin/python3
"""Stand-in for smtp.gmail.com: a small SMTP server on 127.0.0.1, for tests and local runs.

STARTTLS with a self-signed certificate for localhost (made anew at each start, with a subject of
its own, and handed to Mono's trust store of this user by cert-sync where that is installed), AUTH
that accepts only the password it was started with, and each mail it receives kept as a file in
MAILDIR and printed.

Usage: /usr/bin/python3 stubs/smtp_server.py PORT PASSWORD MAILDIR
"""
import os, shutil, ssl, subprocess, sys, time

from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult


class Mailbox:
    def __init__(self, maildir):
        self.maildir = maildir

    async def handle_DATA(self, server, session, envelope):
        path = os.path.join(self.maildir, f"{time.time_ns()}.eml")
        with open(path, "wb") as mail:
            mail.write(envelope.content)
        print(f"--- mail from {envelope.mail_from} to {envelope.rcpt_tos}, kept as {path}", flush=True)
        print(envelope.content.decode("utf-8", "replace"), flush=True)
        return "250 OK"


def certificate(maildir):
    cert, key = os.path.join(maildir, "localhost.pem"), os.path.join(maildir, "localhost.key")
    subprocess.run(["openssl", "req", "-x509", "-newkey", "rsa:2048", "-nodes", "-days", "30",
                    "-keyout", key, "-out", cert, "-subj", f"/CN=localhost/O=SMTP stand-in {time.time_ns()}",
                    "-addext", "subjectAltName=DNS:localhost"], check=True, capture_output=True)
    if shutil.which("cert-sync"):
        subprocess.run(["cert-sync", "--quiet", "--user", cert], check=True)
    context = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
    context.load_cert_chain(cert, key)
    context.set_ciphers("DEFAULT:@SECLEVEL=0")
    return context


def main(port, password, maildir):
    os.makedirs(maildir, exist_ok=True)

    def authenticator(server, session, envelope, mechanism, auth_data):
        return AuthResult(success=auth_data.password.decode() == password, handled=False)

    controller = Controller(Mailbox(maildir), hostname="127.0.0.1", port=int(port),
                            tls_context=certificate(maildir), require_starttls=True,
                            authenticator=authenticator, auth_required=True)
    controller.start()
    print(f"SMTP stand-in listening on 127.0.0.1:{port}, mails kept in {maildir}", flush=True)
    try:
        while True:
            time.sleep(3600)
    except KeyboardInterrupt:
        controller.stop()


if __name__ == "__main__":
    main(*sys.argv[1:4])
