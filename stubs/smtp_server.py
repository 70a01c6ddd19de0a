#!/usr/bin/python3
"""Stand-in mail server (SMTP with STARTTLS) for the two key mailers, on Debian's python3-aiosmtpd.
Accepts any login once TLS is on and stores each message it receives in OUTDIR as a readable file:
its From, To and Subject headers, a blank line, then its decoded text body.
usage: smtp_server.py HOST PORT CERT KEY OUTDIR"""
import email, email.policy, os, signal, ssl, sys, time

from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult

host, port, cert, key, outdir = sys.argv[1], int(sys.argv[2]), sys.argv[3], sys.argv[4], sys.argv[5]


class Store:
    async def handle_DATA(self, server, session, envelope):
        msg = email.message_from_bytes(envelope.original_content, policy=email.policy.default)
        body = msg.get_body(('plain',))
        text = 'From: %s\nTo: %s\nSubject: %s\n\n%s' % (
            msg['from'], ', '.join(envelope.rcpt_tos), msg['subject'], body.get_content() if body else '')
        os.makedirs(outdir, exist_ok=True)
        name = os.path.join(outdir, '%d-%s.txt' % (time.time_ns(), envelope.rcpt_tos[0]))
        with open(name, 'w', encoding='utf-8') as f:
            f.write(text)
        return '250 Message accepted for delivery'


def accept_any(server, session, envelope, mechanism, auth_data):
    return AuthResult(success=True)


context = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
context.load_cert_chain(cert, key)
context.set_ciphers('DEFAULT:@SECLEVEL=0')  # Mono's TLS client offers only older signature algorithms
controller = Controller(Store(), hostname=host, port=port, tls_context=context, require_starttls=True,
                        authenticator=accept_any, auth_require_tls=True)
controller.start()
print('smtp ready on %s:%d' % (host, port), flush=True)
try:
    signal.pause()
finally:
    controller.stop()
