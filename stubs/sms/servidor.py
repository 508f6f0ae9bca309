# Stand-in for the HTTP SMS gateway that Enviar SMS Masivo posts to (the provider's service, which
# can't be had). It sends nothing to a phone: it prints each message (number, text, user) on its
# output and answers "200 / 1" (sent), or "401" when the user or password is empty.
# The gateway's URL in the SMS screen: http://localhost:8096/sms. Start: python3 stubs/sms/servidor.py [port]
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer
from urllib.parse import parse_qs


class Pasarela(BaseHTTPRequestHandler):
    def do_POST(self):
        datos = parse_qs(self.rfile.read(int(self.headers.get("Content-Length", 0))).decode("utf-8"))
        campo = lambda n: datos.get(n, [""])[0]
        respuesta = b"401"
        if campo("user") and campo("password"):
            print(campo("phonenumber"), campo("Text"), campo("user"), sep="\t", flush=True)
            respuesta = b"200 / 1"
        self.send_response(200)
        self.send_header("Content-Type", "text/plain")
        self.send_header("Content-Length", str(len(respuesta)))
        self.end_headers()
        self.wfile.write(respuesta)


HTTPServer(("127.0.0.1", int(sys.argv[1]) if len(sys.argv) > 1 else 8096), Pasarela).serve_forever()
