# Stand-in for the licence server of Selvitix (the vendor's service, which can't be had).
# It refuses every request: validation, licence data, partner keys and the BCV rate all get
# "NoExitstItLicval" (no such licence). The program finds it through My.Settings.ServidorLicencias
# (http://localhost:8095/consola/). Start: python3 stubs/licencias/servidor.py [port]
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer


class Rechazo(BaseHTTPRequestHandler):
    def do_GET(self):
        respuesta = b"NoExitstItLicval"
        self.send_response(200)
        self.send_header("Content-Type", "text/plain")
        self.send_header("Content-Length", str(len(respuesta)))
        self.end_headers()
        self.wfile.write(respuesta)


HTTPServer(("127.0.0.1", int(sys.argv[1]) if len(sys.argv) > 1 else 8095), Rechazo).serve_forever()
