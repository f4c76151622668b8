"""Stand-in for the point-of-sale sales API used for self-invoicing (https://pdv.example/modules/PDV/api_pdv/pdv/sales/),
called by the library's clsAutoFactura.Enviar (setting AutoFacturaUrl =
http://127.0.0.1:8099/lib_pdv/modules/PDV/api_pdv/pdv/sales/).

POST /modules/PDV/api_pdv/pdv/sales/   headers Company, User, Password (data/lib_pdv.json); form body
    ref=<ref>&items[i][stock_id]=&items[i][description]=&items[i][price]=&items[i][discount]=&items[i][qty]=
A sale is registered when the credentials match, the ref was not used before, and every item has a stock_id of the
catalogue, a price above 0 and a whole quantity above 0: {"success":true,"msg":"Venta registrada OK","trans_no":n,
"ref":ref} with the total worked out; otherwise {"success":false,"msg":<reason>}. Registered refs are kept while the
server runs.
"""
import re
import threading
from urllib.parse import parse_qsl

import _common

_lock = threading.Lock()
_sales = {}


def handle(method, path, query, headers, body):
    if method != "POST" or path.rstrip("/") != "/modules/PDV/api_pdv/pdv/sales":
        return _common.answer(404, {"success": False, "msg": "Recurso no encontrado"})
    data = _common.load("lib_pdv.json")
    cred = {"company": headers.get("company"), "user": headers.get("user"), "password": headers.get("password")}
    if cred not in data["credentials"]:
        return _common.answer(401, {"success": False, "msg": "Credenciales invalidas"})
    form = dict(parse_qsl(body.decode("utf-8", "replace"), keep_blank_values=True))
    ref = form.get("ref", "")
    if not ref:
        return _common.answer(200, {"success": False, "msg": "Falta la referencia"})
    items = {}
    for k, v in form.items():
        m = re.match(r"items\[(\d+)\]\[(\w+)\]$", k)
        if m:
            items.setdefault(int(m.group(1)), {})[m.group(2)] = v
    if not items:
        return _common.answer(200, {"success": False, "msg": "La venta no tiene partidas"})
    total = 0.0
    for n, it in sorted(items.items()):
        if it.get("stock_id") not in data["stock"]:
            return _common.answer(200, {"success": False, "msg": "Partida %d: articulo %s no existe" % (n, it.get("stock_id"))})
        try:
            price, qty, disc = float(it.get("price", "")), float(it.get("qty", "")), float(it.get("discount") or 0)
        except ValueError:
            return _common.answer(200, {"success": False, "msg": "Partida %d: precio o cantidad invalidos" % n})
        if price <= 0 or qty <= 0 or qty != int(qty):
            return _common.answer(200, {"success": False, "msg": "Partida %d: precio o cantidad invalidos" % n})
        total += price * qty * (1 - disc / 100.0)
    with _lock:
        if ref in _sales:
            return _common.answer(200, {"success": False, "msg": "Referencia %s ya registrada (venta %d)" % (ref, _sales[ref])})
        trans_no = 5000 + len(_sales) + 1
        _sales[ref] = trans_no
    return _common.answer(200, {"success": True, "msg": "Venta registrada OK, total %.2f" % (total * 1.16), "trans_no": trans_no, "ref": ref})
