# Stand-in for the SMTP server of the mail setup (Avanzados › Configuración, mail: server, port,
# no SSL), which this machine lacks. It delivers nothing: it takes each message and prints its
# sender, recipients, subject and attached file names. Start: python3 stubs/smtp/servidor.py [port]
import email
import email.policy
import socketserver
import sys


class Sesion(socketserver.StreamRequestHandler):
    def responder(self, texto):
        self.wfile.write((texto + "\r\n").encode())

    def handle(self):
        remitente, destinos = "", []
        self.responder("220 localhost stand-in")
        for linea in self.rfile:
            orden = linea.decode("utf-8", "replace").rstrip("\r\n")
            verbo = orden[:4].upper()
            if verbo == "MAIL":
                remitente, destinos = orden[10:], []
            elif verbo == "RCPT":
                destinos.append(orden[8:])
            elif verbo == "DATA":
                self.responder("354 end with .")
                datos = b""
                for parte in self.rfile:
                    if parte in (b".\r\n", b".\n"):
                        break
                    datos += parte
                mensaje = email.message_from_bytes(datos, policy=email.policy.default)
                adjuntos = [p.get_filename() for p in mensaje.walk() if p.get_filename()]
                print(remitente, ",".join(destinos), mensaje["Subject"], ",".join(adjuntos), sep="\t", flush=True)
            elif verbo == "QUIT":
                self.responder("221 bye")
                return
            self.responder("250 ok")


socketserver.ThreadingTCPServer(("127.0.0.1", int(sys.argv[1]) if len(sys.argv) > 1 else 2525), Sesion).serve_forever()
