"""Stand-in for the auto-invoicing scripts (http://dashboard.example/_dashboard/go/pilotoautomatico/
sendOrderML|WM|AZ|EK|Gen.php?ref=...), called by SaleOrderDetailForm (Autofactura button) and
BitacoraVentasCS (mass invoicing).

GET /pilotoautomatico/<script>?ref=<reference> answers {"error":0,"msg":...,"folio":...} when the order
is accepted for invoicing, or {"error":1,"msg":<reason>} when the reference does not fit the channel's
pattern, the channel reports it cancelled (data/pilotoautomatico.json) or it was already sent.
"""
import re

import _common

_sent = {}


def handle(method, path, query, headers, body):
    data = _common.load("pilotoautomatico.json")
    script = path.strip("/")
    chan = data["channels"].get(script)
    if method != "GET" or chan is None:
        return _common.answer(404, {"error": 1, "msg": "No existe %s" % script})
    ref = query.get("ref", "").strip()
    if not ref:
        return _common.answer(200, {"error": 1, "msg": "Falta la referencia del pedido"})
    if not re.match(chan["pattern"], ref):
        return _common.answer(200, {"error": 1, "msg": "La referencia %s no es un pedido de %s" % (ref, chan["channel"])})
    if ref in data["cancelled"]:
        return _common.answer(200, {"error": 1, "msg": "El pedido %s esta cancelado en %s" % (ref, chan["channel"])})
    with _common.lock:
        key = (script, ref)
        if key in _sent:
            return _common.answer(200, {"error": 1, "msg": "El pedido %s ya fue enviado a facturar (folio %s)" % (ref, _sent[key])})
        folio = "%s-%05d" % (script[len("sendOrder"):-len(".php")], len(_sent) + 1)
        _sent[key] = folio
    return _common.answer(200, {"error": 0, "msg": "Pedido %s enviado a facturar" % ref, "folio": folio})
