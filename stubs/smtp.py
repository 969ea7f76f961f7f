# Stand-in for the league's mail server (port 587): STARTTLS, AUTH for the account the program names,
# each message kept as a file in the folder given. Usage: smtp.py CERT KEY FOLDER
import asyncio, ssl, sys, time
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult

cert, key, carpeta = sys.argv[1:4]


class Guardar:
    async def handle_DATA(self, server, session, envelope):
        with open(f"{carpeta}/{time.time_ns()}.eml", "wb") as f:
            f.write(envelope.original_content)
        return "250 OK"


def autenticar(server, session, envelope, mechanism, auth_data):
    return AuthResult(success=(auth_data.login, auth_data.password) == (b"info@mail.example", b"YOUR_SMTP_PASSWORD"))


contexto = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
contexto.load_cert_chain(cert, key)
contexto.set_ciphers("DEFAULT:@SECLEVEL=0")
Controller(Guardar(), hostname="127.0.0.1", port=587, tls_context=contexto, require_starttls=True,
           authenticator=autenticar, auth_required=True).start()
asyncio.get_event_loop().run_forever()
