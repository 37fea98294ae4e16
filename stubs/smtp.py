"""Stand-in for the SMTP server that the e-mail report goes through: on 127.0.0.1:587, STARTTLS
required (TLS 1.0 allowed, as Mono's SmtpClient speaks it), any login accepted, each message kept
in the Maildir stubs/mail. stubs/run makes its certificate and starts it with Debian's python3."""
import os, ssl, time
from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import AuthResult

here = os.path.dirname(os.path.abspath(__file__))
context = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
context.minimum_version = ssl.TLSVersion.TLSv1
context.set_ciphers("DEFAULT:@SECLEVEL=0")
context.load_cert_chain(os.path.join(here, "tls/localhost.pem"), os.path.join(here, "tls/localhost.key"))
Controller(Mailbox(os.path.join(here, "mail")), hostname="127.0.0.1", port=587, tls_context=context,
           require_starttls=True, authenticator=lambda *args: AuthResult(success=True)).start()
while True:
    time.sleep(3600)
