# Stand-in for the support mail server: aiosmtpd on localhost:2525 offering STARTTLS, keeping each
# message in the Maildir given as the first argument. Arguments: maildir, certificate, key.
import ssl
import sys
import threading
from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox

context = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
context.load_cert_chain(sys.argv[2], sys.argv[3])
# Mono's SmtpClient offers only signature algorithms that OpenSSL's default security level refuses.
context.set_ciphers("DEFAULT:@SECLEVEL=0")
Controller(Mailbox(sys.argv[1]), hostname="localhost", port=2525, tls_context=context).start()
threading.Event().wait()
