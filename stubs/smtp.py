# Stand-in for the support mail server: aiosmtpd on localhost:2525 offering STARTTLS, keeping each
# message in the Maildir given as the first argument; and on localhost:2526 with no STARTTLS and a
# login required. Arguments: maildir, certificate, key, login, password.
import ssl
import sys
import threading
from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import AuthResult

context = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
context.load_cert_chain(sys.argv[2], sys.argv[3])
# Mono's SmtpClient offers only signature algorithms that OpenSSL's default security level refuses.
context.set_ciphers("DEFAULT:@SECLEVEL=0")
Controller(Mailbox(sys.argv[1]), hostname="localhost", port=2525, tls_context=context).start()
Controller(Mailbox(sys.argv[1]), hostname="localhost", port=2526, auth_required=True, auth_require_tls=False,
           authenticator=lambda *a: AuthResult(success=[a[4].login, a[4].password] == [x.encode() for x in sys.argv[4:]], handled=False)).start()
threading.Event().wait()
