"""Stand-in for the Mercado Libre API (https://api.mercadolibre.com), called by ModelMeli:
_Meli_ItemStatusChange / _Meli_ItemStockChange / _Meli_ItemPriceChange (CatPublicacionesML mass
pause, activate and stock update), _Meli_updOrderTracking (SaleOrderDetailForm marketplace sync)
and _Meli_getAccessData (token saved to m_configuration).

  POST /meli/oauth/token            {"grant_type":"client_credentials","client_id","client_secret"}
  PUT  /meli/items/<id>?access_token=...       {"status"} | {"available_quantity","status"} |
                                               {"id":<variation>,"available_quantity"} | {"price"}
  PUT  /meli/shipments/<id>?access_token=...   {"speed","receiver_id","tracking_number","status"}

Listings, shipments and the accepted app and tokens come from data/meli.json; changes are kept
while the server runs. Errors follow the API's shape {"message","error","status","cause"}: 401 for an
unknown token, 404 for an unknown item or shipment, 400 for a change the listing or shipment cannot
take (bad status or quantity, activating with no stock, wrong buyer, shipped before with another
tracking number). Repeating a change with the same data answers as the first time.
"""
import copy
import secrets

import _common

_state = None


def _data():
    global _state
    if _state is None:
        d = _common.load("meli.json")
        _state = {"app": d["app"], "tokens": set(d["tokens"]), "items": copy.deepcopy(d["items"]),
                  "shipments": copy.deepcopy(d["shipments"]), "issued": 0}
    return _state


def _error(status, error, message, cause=None):
    return _common.answer(status, {"message": message, "error": error, "status": status, "cause": cause or []})


def _int(value):
    try:
        n = int(str(value))
    except (TypeError, ValueError):
        return None
    return n if n >= 0 else None


def _item_json(item_id, item):
    out = {"id": item_id}
    out.update(item)
    out["sold_quantity"] = out.get("sold_quantity", 0)
    return out


def _token(state, body):
    req = _common.parse_json(body) or {}
    if req.get("grant_type") != "client_credentials":
        return _error(400, "invalid_grant", "grant_type must be client_credentials")
    if req.get("client_id") != state["app"]["client_id"] or req.get("client_secret") != state["app"]["client_secret"]:
        return _error(401, "invalid_client", "invalid client_id or client_secret")
    state["issued"] += 1
    token = "APP_USR-%s-%06d-%s" % (req["client_id"], state["issued"], secrets.token_hex(8))
    state["tokens"].add(token)
    return _common.answer(200, {"access_token": token, "token_type": "bearer", "expires_in": "21600",
                                "scope": "offline_access read write", "user_id": 310000000,
                                "refresh_token": "TG-" + secrets.token_hex(12)})


def _item(state, item_id, body):
    item = state["items"].get(item_id)
    if item is None:
        return _error(404, "not_found", "Item with id %s not found" % item_id)
    req = _common.parse_json(body)
    if not isinstance(req, dict) or not req:
        return _error(400, "bad_request", "body must be a JSON object")
    if "id" in req:  # one variation's stock
        var = next((v for v in item["variations"] if v["id"] == str(req["id"])), None)
        if var is None:
            return _error(400, "validation_error", "Variation %s does not belong to item %s" % (req["id"], item_id),
                          [{"code": "item.variations.id.invalid", "type": "error"}])
        qty = _int(req.get("available_quantity"))
        if qty is None:
            return _error(400, "validation_error", "available_quantity must be a whole number",
                          [{"code": "item.available_quantity.invalid", "type": "error"}])
        var["available_quantity"] = qty
        item["available_quantity"] = sum(v["available_quantity"] for v in item["variations"])
        return _common.answer(200, _item_json(item_id, item))
    new = dict(item)
    if "available_quantity" in req:
        qty = _int(req["available_quantity"])
        if qty is None:
            return _error(400, "validation_error", "available_quantity must be a whole number",
                          [{"code": "item.available_quantity.invalid", "type": "error"}])
        if item["variations"]:
            return _error(400, "validation_error", "Item %s has variations: set the stock of each variation" % item_id,
                          [{"code": "item.available_quantity.variations", "type": "error"}])
        new["available_quantity"] = qty
    if "price" in req:
        try:
            price = float(str(req["price"]))
        except ValueError:
            price = -1
        if price <= 0:
            return _error(400, "validation_error", "price must be a positive number",
                          [{"code": "item.price.invalid", "type": "error"}])
        new["price"] = price
    if "status" in req:
        if req["status"] not in ("active", "paused", "closed"):
            return _error(400, "validation_error", "status %s is not valid" % req["status"],
                          [{"code": "item.status.invalid", "type": "error"}])
        if item["status"] == "closed":
            return _error(400, "validation_error", "Item %s is closed" % item_id,
                          [{"code": "item.status.closed", "type": "error"}])
        if req["status"] == "active" and new["available_quantity"] <= 0:
            return _error(400, "validation_error", "Cannot activate item %s without available quantity" % item_id,
                          [{"code": "item.available_quantity.zero", "type": "error"}])
        new["status"] = req["status"]
    item.update(new)
    return _common.answer(200, _item_json(item_id, item))


def _shipment(state, shipment_id, body):
    ship = state["shipments"].get(shipment_id)
    if ship is None:
        return _error(404, "not_found", "Shipment %s not found" % shipment_id)
    req = _common.parse_json(body)
    if not isinstance(req, dict):
        return _error(400, "bad_request", "body must be a JSON object")
    if str(req.get("receiver_id")) != ship["receiver_id"]:
        return _error(400, "validation_error", "receiver_id %s is not the buyer of shipment %s" % (req.get("receiver_id"), shipment_id))
    if req.get("status") != "shipped":
        return _error(400, "validation_error", "status %s is not valid for a custom shipment" % req.get("status"))
    if not req.get("tracking_number"):
        return _error(400, "validation_error", "tracking_number is required")
    if ship["status"] == "shipped" and ship.get("tracking_number") != req["tracking_number"]:
        return _error(400, "invalid_status", "Shipment %s was already shipped with tracking number %s" % (shipment_id, ship.get("tracking_number")))
    if ship["status"] not in ("ready_to_ship", "shipped"):
        return _error(400, "invalid_status", "Shipment %s is %s and cannot be marked shipped" % (shipment_id, ship["status"]))
    ship.update(status="shipped", tracking_number=req["tracking_number"], speed=req.get("speed"))
    out = {"id": int(shipment_id)}
    out.update(ship)
    return _common.answer(200, out)


def handle(method, path, query, headers, body):
    with _common.lock:
        state = _data()
        parts = [p for p in path.split("/") if p]
        if method == "POST" and parts == ["oauth", "token"]:
            return _token(state, body)
        if len(parts) == 2 and parts[0] in ("items", "shipments") and method == "PUT":
            if query.get("access_token") not in state["tokens"]:
                return _error(401, "unauthorized", "invalid access token")
            if parts[0] == "items":
                return _item(state, parts[1], body)
            return _shipment(state, parts[1], body)
        return _error(404, "not_found", "Resource %s %s not found" % (method, path))
