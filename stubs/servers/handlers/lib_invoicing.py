"""Stand-in for the invoicing service "servidorMarket.php" (SOAP 1.1, namespace urn:SERVERParametros), the endpoint of the
library's WCF client SERVERParametrosPortTypeClient (app.config client endpoint ->
http://127.0.0.1:8099/lib_invoicing/QA2/web_services/servidorMarket.php).

Each operation is a document/literal element <OP xmlns="urn:SERVERParametros"> with unqualified string children; the
answer is <OPResponse xmlns="urn:SERVERParametros"><return>text</return></OPResponse>. (The contract declares the parts
unqualified; Mono's WCF client writes and reads them in the operation's namespace, so parts are matched by local name
and "return" is answered in that namespace, which is what the client running here reads.) Data: data/lib_invoicing.json
(tokens per RFC, customers, orders). Operations answered:
  CLIENTES(FECHA1, FECHA2, TOKEN, CODE, MARKET, RFC)   JSON list of the RFC's customers registered between the dates
                                                        (yyyy-mm-dd, inclusive) on MARKET (all markets when empty)
  ORDENES(FECHA1, FECHA2, TOKEN, RFC, CODE, MARKET)    JSON list of the RFC's orders dated between the dates
  BUSCAORDEN(CodProductoMarketPlace)                   JSON of the order with that marketplace id, or {"error":...}
  Soporte(TipoReporte, Orden, ..., Correo, ...)         a ticket number "TCK-<n>", counted while the server runs
A wrong TOKEN for the RFC answers {"error":"TOKEN invalido"}; any other operation gets a SOAP fault.
"""
import itertools
import json
import xml.etree.ElementTree as ET
from xml.sax.saxutils import escape

import _common

NS = "urn:SERVERParametros"
SOAP = "http://schemas.xmlsoap.org/soap/envelope/"
_tickets = itertools.count(1)


def _envelope(inner, status=200):
    return status, {"Content-Type": "text/xml; charset=utf-8"}, (
        '<?xml version="1.0" encoding="utf-8"?><s:Envelope xmlns:s="%s"><s:Body>%s</s:Body></s:Envelope>' % (SOAP, inner))


def _fault(text):
    return _envelope("<s:Fault><faultcode>s:Client</faultcode><faultstring>%s</faultstring></s:Fault>" % escape(text), 500)


def _answer(op, value):
    text = value if isinstance(value, str) else json.dumps(value, ensure_ascii=False)
    return _envelope('<%sResponse xmlns="%s"><return>%s</return></%sResponse>' % (op, NS, escape(text), op))


def handle(method, path, query, headers, body):
    if method != "POST":
        return 405, {"Allow": "POST"}, ""
    try:
        root = ET.fromstring(body)
    except ET.ParseError as e:
        return _fault("XML invalido: %s" % e)
    bodies = [e for e in root.iter() if e.tag.rsplit("}", 1)[-1] == "Body"]
    call = next(iter(bodies[0]), None) if bodies else None
    if call is None:
        return _fault("Sin operacion")
    op = call.tag.rsplit("}", 1)[-1]
    args = {c.tag.rsplit("}", 1)[-1]: (c.text or "") for c in call}
    data = _common.load("lib_invoicing.json")

    def between(date):
        return args.get("FECHA1", "") <= date[:10] <= args.get("FECHA2", "")

    if op in ("CLIENTES", "ORDENES"):
        if data["tokens"].get(args.get("RFC", "")) != args.get("TOKEN"):
            return _answer(op, {"error": "TOKEN invalido"})
        if op == "CLIENTES":
            rows = [c for c in data["customers"] if c["rfc_emisor"] == args["RFC"] and between(c["alta"])
                    and args.get("MARKET", "") in ("", c["market"])]
        else:
            rows = [o for o in data["orders"] if o["rfc_emisor"] == args["RFC"] and between(o["fecha"])
                    and args.get("MARKET", "") in ("", o["market"])]
        return _answer(op, rows)
    if op == "BUSCAORDEN":
        found = [o for o in data["orders"] if o["orden_marketplace"] == args.get("CodProductoMarketPlace")]
        return _answer(op, found[0] if found else {"error": "Orden no encontrada"})
    if op == "Soporte":
        if not args.get("Correo") or "@" not in args["Correo"]:
            return _answer(op, {"error": "Correo invalido"})
        return _answer(op, "TCK-%04d" % next(_tickets))
    return _fault("Operacion %s no disponible" % op)
