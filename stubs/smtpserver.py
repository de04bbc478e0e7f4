#!/usr/bin/python3
"""Stand-in for the mail server smtp.helpdesk.example:587 (Debian's python3-aiosmtpd).

STARTTLS with the certificate that setup.sh makes (ciphers at SECLEVEL 0, as Mono's TLS needs),
AUTH LOGIN for the account that ContactForm sends, and every received mail kept as a file in STATE/mail/.
Usage: smtpserver.py STATE
"""
import os, ssl, sys, threading, time
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult

STATE = sys.argv[1]
ACCOUNT = (b"SupportRequest@helpdesk.example", b"SMTP_PASSWORD_PLACEHOLDER")


class Keep:
    async def handle_DATA(self, server, session, envelope):
        folder = os.path.join(STATE, "mail")
        os.makedirs(folder, exist_ok=True)
        with open(os.path.join(folder, "%d.eml" % time.time_ns()), "wb") as f:
            f.write(envelope.original_content)
        return "250 OK"


def authenticate(server, session, envelope, mechanism, auth_data):
    return AuthResult(success=(auth_data.login, auth_data.password) == ACCOUNT)


context = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
context.set_ciphers("DEFAULT:@SECLEVEL=0")
context.load_cert_chain(os.path.join(STATE, "smtp-cert.pem"), os.path.join(STATE, "smtp-key.pem"))
Controller(Keep(), hostname="127.0.0.1", port=587, server_hostname="smtp.helpdesk.example", tls_context=context,
           require_starttls=True, authenticator=authenticate, auth_require_tls=True).start()
threading.Event().wait()
