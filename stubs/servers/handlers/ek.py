"""Stand-in for the EK (Elektra) marketplace seller API, called by ModelEK (_EK_login,
_EK_starthandling, _EK_sendPackage) from SaleOrderDetailForm's marketplace sync for customer 96.

  POST /ek/login                             {"user","password"}           -> {"token"}
  POST /ek/orders/<ref>/start-handling       (Bearer token)                approved -> handling
  POST /ek/orders/<ref>/invoice              {"type":"Output","trackingNumber"}  handling -> invoiced

Users and orders come from data/ek.json; sessions and order changes are kept while the server runs.
A wrong user or password gets 401, a call without a valid session 401, an unknown order 404, an
order in the wrong status (canceled, or not yet handling, or sent before with another tracking number)
409, a package without tracking number or of another type 400; each error body is {"error": <reason>}.
Repeating a step with the same data answers as the first time.
"""
import copy
import secrets

import _common

_orders = None
_sessions = {}


def handle(method, path, query, headers, body):
    global _orders
    data = _common.load("ek.json")
    with _common.lock:
        if _orders is None:
            _orders = copy.deepcopy(data["orders"])
        if method != "POST":
            return _common.answer(405, {"error": "Metodo no permitido"})
        req = _common.parse_json(body)
        if path == "/login":
            if not isinstance(req, dict) or data["users"].get(req.get("user")) != req.get("password") or not req.get("password"):
                return _common.answer(401, {"error": "Usuario o contrasena incorrectos"})
            token = secrets.token_hex(16)
            _sessions[token] = req["user"]
            return _common.answer(200, {"token": token, "user": req["user"], "expires_in": 3600})
        auth = headers.get("authorization", "")
        if not auth.startswith("Bearer ") or auth[7:] not in _sessions:
            return _common.answer(401, {"error": "Sesion invalida o vencida"})
        parts = [p for p in path.split("/") if p]
        if len(parts) != 3 or parts[0] != "orders" or parts[2] not in ("start-handling", "invoice"):
            return _common.answer(404, {"error": "No existe %s" % path})
        ref, action = parts[1], parts[2]
        order = _orders.get(ref)
        if order is None:
            return _common.answer(404, {"error": "El pedido %s no existe" % ref})
        if action == "start-handling":
            if order["status"] not in ("approved", "handling"):
                return _common.answer(409, {"error": "El pedido %s esta %s y no puede pasar a preparacion" % (ref, order["status"])})
            order["status"] = "handling"
            return _common.answer(200, {"orderId": ref, "status": order["status"]})
        if not isinstance(req, dict) or req.get("type") != "Output" or not str(req.get("trackingNumber") or "").strip():
            return _common.answer(400, {"error": "Se requiere type Output y trackingNumber"})
        if order["status"] == "invoiced" and order.get("trackingNumber") != req["trackingNumber"]:
            return _common.answer(409, {"error": "El pedido %s ya se envio con la guia %s" % (ref, order.get("trackingNumber"))})
        if order["status"] not in ("handling", "invoiced"):
            return _common.answer(409, {"error": "El pedido %s esta %s y no puede enviarse" % (ref, order["status"])})
        order.update(status="invoiced", trackingNumber=req["trackingNumber"])
        return _common.answer(200, {"orderId": ref, "status": order["status"], "trackingNumber": req["trackingNumber"]})
