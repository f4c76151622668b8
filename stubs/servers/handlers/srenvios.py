"""Stand-in for the SrEnvio quotation API (https://api.srenvio.com/v1/quotations), called by
ModelSrEnvios._getSrEnviosQuote from ShippmentQuote.

POST /srenvios/v1/quotations with "Authorization: Bearer <token>" and
{"zip_from","zip_to","parcel":{"weight","height","width","length"}} answers a JSON array with one
quotation per carrier service that reaches the destination: provider, service_level_name,
service_level_code, days, total_pricing (first kg + each extra kg of the billable weight, the larger
of the weight and L*W*H/dim_divisor, at the zone between the two postal codes), currency_local.
An unknown token gets 401, a postal code that is no Mexican code or a parcel without a positive
weight gets 422 {"errors":{...}}, as the service does.
"""
import math

import _common


def handle(method, path, query, headers, body):
    if method != "POST" or path.rstrip("/") != "/v1/quotations":
        return _common.answer(404, {"error": "Not found"})
    data = _common.load("srenvios.json")
    auth = headers.get("authorization", "")
    if not auth.startswith("Bearer ") or auth[7:].strip() not in data["tokens"]:
        return _common.answer(401, {"error": "Token de acceso invalido"})
    req = _common.parse_json(body)
    if not isinstance(req, dict):
        return _common.answer(400, {"error": "El cuerpo debe ser JSON"})
    errors = {}
    zip_from, zip_to = str(req.get("zip_from", "")), str(req.get("zip_to", ""))
    if _common.place(zip_from) is None:
        errors["zip_from"] = ["no es un codigo postal valido"]
    dest = _common.place(zip_to)
    if dest is None:
        errors["zip_to"] = ["no es un codigo postal valido"]
    parcel = req.get("parcel") or {}
    try:
        weight = float(str(parcel.get("weight")))
        dims = [float(str(parcel.get(k))) for k in ("length", "width", "height")]
    except (TypeError, ValueError):
        weight, dims = 0, [0, 0, 0]
    if weight <= 0 or min(dims) <= 0:
        errors["parcel"] = ["peso y dimensiones deben ser mayores a cero"]
    billable = math.ceil(max(weight, dims[0] * dims[1] * dims[2] / data["dim_divisor"])) if not errors else 0
    if not errors and billable > data["max_kg"]:
        errors["parcel"] = ["el peso cobrable (%d kg) excede el maximo de %d kg" % (billable, data["max_kg"])]
    if errors:
        return _common.answer(422, {"errors": errors})
    z = _common.zone(zip_from, zip_to)
    quotes = []
    for n, svc in enumerate(data["services"], 1):
        if dest["region"] not in svc["regions"]:
            continue
        price = svc["first_kg"][z - 1] + svc["extra_kg"][z - 1] * (billable - 1)
        quotes.append({"id": n, "provider": svc["provider"], "service_level_name": svc["service_level_name"],
                       "service_level_code": svc["service_level_code"], "days": svc["days"][z - 1],
                       "total_pricing": "%.2f" % price, "currency_local": "MXN", "zone": z,
                       "weight": billable})
    quotes.sort(key=lambda q: float(q["total_pricing"]))
    return _common.answer(200, quotes)
