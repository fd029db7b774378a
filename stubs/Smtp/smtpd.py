#!/usr/bin/python3
"""Starts a real SMTP server (Debian's python3-aiosmtpd) on loopback for DF_EMAIL.fnSendMail:
STARTTLS required, then a login (AUTH LOGIN/PLAIN) with the one user and password given here.
Each accepted mail is written as <n>.eml into the mail folder, with the envelope recipients
(Bcc included) in an X-Rcpt-To header. A self-signed certificate for localhost is made in the
mail folder when none is there (cert.pem); the tests trust it in their own setup.
Usage: smtpd.py PORT MAILDIR USER PASSWORD
"""
import asyncio, os, ssl, subprocess, sys
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult, LoginPassword

port, maildir, user, password = int(sys.argv[1]), sys.argv[2], sys.argv[3], sys.argv[4]
os.makedirs(maildir, exist_ok=True)
cert, key = os.path.join(maildir, "cert.pem"), os.path.join(maildir, "key.pem")
if not os.path.exists(cert):
    subprocess.run(["openssl", "req", "-x509", "-newkey", "rsa:2048", "-nodes", "-days", "30",
                    "-subj", "/CN=localhost", "-keyout", key, "-out", cert], check=True, capture_output=True)
context = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
# Mono's own TLS stack speaks TLS 1.0 with SHA-1 signatures, which OpenSSL 3 refuses by default.
context.minimum_version = ssl.TLSVersion.TLSv1
context.set_ciphers("DEFAULT:@SECLEVEL=0")
context.load_cert_chain(cert, key)


def authenticator(server, session, envelope, mechanism, auth_data):
    ok = isinstance(auth_data, LoginPassword) and auth_data.login.decode() == user and auth_data.password.decode() == password
    # handled=False: aiosmtpd answers a refused login with 535 itself
    return AuthResult(success=ok, handled=False)


class Maildir:
    async def handle_DATA(self, server, session, envelope):
        n = len([f for f in os.listdir(maildir) if f.endswith(".eml")]) + 1
        with open(os.path.join(maildir, "%d.eml" % n), "wb") as f:
            f.write(("X-Rcpt-To: %s\r\n" % ", ".join(envelope.rcpt_tos)).encode())
            f.write(envelope.original_content or envelope.content)
        return "250 Message accepted for delivery"


controller = Controller(Maildir(), hostname="127.0.0.1", port=port, tls_context=context, require_starttls=True,
                        authenticator=authenticator, auth_require_tls=True)
controller.start()
print("SMTP server on 127.0.0.1:%d, mail in %s" % (port, maildir), flush=True)
asyncio.get_event_loop().run_forever()
