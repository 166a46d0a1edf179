#!/usr/bin/env python3
# Stand-in of the mail server that mainForm.sendEmail talks to (port 587, STARTTLS, then a login): not the mail
# provider's server. Debian's aiosmtpd does the SMTP work; this file only starts it on loopback with the
# certificate that trust.sh made, takes any non-empty login, and appends each message it receives, decoded, to
# received.txt in the folder given (default: beside this file).
#   /usr/bin/python3 mail_server.py [folder] [port]
import os
import ssl
import sys
import time
from email import message_from_bytes, policy

from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult

here = os.path.dirname(os.path.abspath(__file__))
folder = sys.argv[1] if len(sys.argv) > 1 else here
port = int(sys.argv[2]) if len(sys.argv) > 2 else 587


class Keep:
    async def handle_DATA(self, server, session, envelope):
        mail = message_from_bytes(envelope.content, policy=policy.default)
        with open(os.path.join(folder, "received.txt"), "a", encoding="utf-8") as out:
            out.write("From: %s\nTo: %s\nSubject: %s\n\n%s\n.\n" % (envelope.mail_from, ",".join(envelope.rcpt_tos),
                                                                  mail["subject"], mail.get_content()))
        return "250 OK"


def login(server, session, envelope, mechanism, auth_data):
    return AuthResult(success=bool(getattr(auth_data, "login", None)))


tls = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
tls.set_ciphers("DEFAULT:@SECLEVEL=0")  # Mono's TLS client offers only signature algorithms OpenSSL 3 ranks low
tls.load_cert_chain(os.path.join(here, "cert.pem"), os.path.join(here, "key.pem"))
Controller(Keep(), hostname="127.0.0.1", port=port, tls_context=tls, require_starttls=True,
           authenticator=login, auth_require_tls=True).start()
print("mail server listening on 127.0.0.1:%d" % port, flush=True)
while True:
    time.sleep(3600)
