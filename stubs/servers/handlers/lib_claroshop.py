"""Stand-in for the ClaroShop / Sears seller API (https://selfservice.claroshop.com) as the library's mdlClaro calls it
(setting ClaroShopApiUrl = http://127.0.0.1:8099/lib_claroshop).

Every path is /apicm/v1/<public key>/<signature>/<date>/<resource>: the public key must be known (data/lib_claroshop.json)
and the signature must be sha256(public key + date + private key) in hex, with the date (yyyy-MM-ddTHH:mm:ss, local time)
within 15 minutes of the server's clock; otherwise 401 {"estatus":"error","mensaje":...}.
  GET .../pedidos?action=detallepedido&nopedido=<id>    the order held under that id for the channel (?canal=SR is Sears),
                                                          {"estatuspedido","datosenvio","productos",...}; 404 when unknown
  GET .../Anexos/<id>?guia=<tracking>&mensajeria=<carrier>[&canal=SR]
                                                          the shipping label of the order: {"estatus":"success","guia",
                                                          "mensajeria","pdf"(base64)}; 400 when the tracking number is not
                                                          the one of one of the order's products
"""
import base64
import datetime
import hashlib

import _common
from lib_mercadolibre import pdf_label


def _err(status, mensaje):
    return _common.answer(status, {"estatus": "error", "mensaje": mensaje})


def handle(method, path, query, headers, body):
    data = _common.load("lib_claroshop.json")
    parts = [p for p in path.split("/") if p]
    if method != "GET" or len(parts) < 6 or parts[:2] != ["apicm", "v1"]:
        return _err(404, "recurso desconocido")
    public, signature, date = parts[2], parts[3], parts[4]
    private = data["keys"].get(public)
    if private is None or hashlib.sha256((public + date + private).encode()).hexdigest() != signature:
        return _err(401, "firma invalida")
    try:
        sent = datetime.datetime.strptime(date, "%Y-%m-%dT%H:%M:%S")
    except ValueError:
        return _err(401, "fecha invalida")
    if abs((datetime.datetime.now() - sent).total_seconds()) > 900:
        return _err(401, "fecha fuera de tiempo")
    orders = data["orders"]["sears" if query.get("canal") == "SR" else "claroshop"]
    if parts[5] == "pedidos" and query.get("action") == "detallepedido":
        order = orders.get(query.get("nopedido", ""))
        return _common.answer(200, order) if order else _err(404, "pedido no encontrado")
    if parts[5] == "Anexos" and len(parts) == 7:
        order = orders.get(parts[6])
        if order is None:
            return _err(404, "pedido no encontrado")
        guia = query.get("guia", "")
        if not guia or guia not in [p.get("guia") for p in order["productos"]]:
            return _err(400, "la guia %s no pertenece al pedido %s" % (guia, parts[6]))
        env = order["datosenvio"]
        pdf = pdf_label([[query.get("mensajeria", "").upper(), "Guia: %s" % guia, "Pedido: %s" % parts[6],
                          "Para: %s" % env["entregara"], env["direccion"], "CP %s %s" % (env["cp"], env["ciudad"])]])
        return _common.answer(200, {"estatus": "success", "guia": guia, "mensajeria": query.get("mensajeria"),
                                    "pdf": base64.b64encode(pdf).decode()})
    return _err(404, "recurso desconocido")
