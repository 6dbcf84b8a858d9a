# Stand-in for the mail server that Form1.Inviomail sends through (not to be had here): SMTP on
# 127.0.0.1:587 with STARTTLS, under a certificate made at its first start and trusted for Mono with cert-sync.
# It accepts only the user and password that Inviomail sends, and writes each message it receives,
# as it came, to a file in the folder named by its argument.
import os, ssl, subprocess, sys, threading, time
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult

cartella = sys.argv[1]
os.makedirs(cartella, exist_ok=True)
chiavi = os.path.expanduser('~/.config/modulodicontatto-posta')
certificato, chiave = os.path.join(chiavi, 'localhost.pem'), os.path.join(chiavi, 'localhost.key')
if not os.path.exists(certificato):
    os.makedirs(chiavi, exist_ok=True)
    subprocess.run(['openssl', 'req', '-x509', '-newkey', 'rsa:2048', '-nodes', '-days', '3650', '-subj', '/CN=localhost',
                    '-addext', 'subjectAltName=DNS:localhost', '-keyout', chiave, '-out', certificato],
                   check=True, stdout=subprocess.DEVNULL, stderr=subprocess.DEVNULL)
subprocess.run(['cert-sync', '--quiet', '--user', certificato], check=True)

contesto = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
contesto.load_cert_chain(certificato, chiave)
contesto.set_ciphers('ALL:@SECLEVEL=0')  # what Mono's TLS client needs here


def autentica(server, session, envelope, mechanism, auth_data):
    return AuthResult(success=(auth_data.login, auth_data.password) == (b'mittente@mail.example', b'<SMTP_PASSWORD>'))


class Casella:
    async def handle_DATA(self, server, session, envelope):
        nome = os.path.join(cartella, '%d.eml' % time.time_ns())
        with open(nome + '.tmp', 'wb') as file:
            file.write(envelope.original_content)
        os.rename(nome + '.tmp', nome)
        return '250 OK'


Controller(Casella(), hostname='127.0.0.1', port=587, tls_context=contesto, require_starttls=True,
           authenticator=autentica, auth_require_tls=True).start()
print('posta: 127.0.0.1:587', flush=True)
threading.Event().wait()
