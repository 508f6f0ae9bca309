# Stand-in for the card terminal's local payment service (Megasoft's vpos web service) that
# Funciones Merchant and the card payments post to at http://localhost:<port>/vpos/metodo; no
# terminal or bank is behind it. Every request is approved ("00"); each batch close ("cierre")
# closes the open batch and answers its number, and the next one opens. Prints what it was sent.
# The port is the one in the merchant setup (8085 when none). Start: python3 stubs/vpos/servidor.py [port]
import json
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer

lote = 1


class Vpos(BaseHTTPRequestHandler):
    def do_POST(self):
        global lote
        pedido = json.loads(self.rfile.read(int(self.headers.get("Content-Length", 0))) or b"{}")
        print(self.path, json.dumps(pedido), flush=True)
        respuesta = {"codRespuesta": "00", "mensajeRespuesta": "APROBADO", "numeroLote": str(lote)}
        if pedido.get("accion") == "cierre":
            respuesta["mensajeRespuesta"] = "LOTE CERRADO"
            lote += 1
        cuerpo = json.dumps(respuesta).encode()
        self.send_response(200)
        self.send_header("Content-Type", "application/json")
        self.send_header("Content-Length", str(len(cuerpo)))
        self.end_headers()
        self.wfile.write(cuerpo)


HTTPServer(("127.0.0.1", int(sys.argv[1]) if len(sys.argv) > 1 else 8085), Vpos).serve_forever()
