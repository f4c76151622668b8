"""Stand-in for Redpack's REST API as the library's clsMultiRedpack calls it (addresses kept in m_configuration:
ACCES-TOKEN-URL-REDPACK -> http://127.0.0.1:8099/lib_redpack/oauth/token,
ENPOINT-GETLABE-REDPACK -> http://127.0.0.1:8099/lib_redpack/guias).

  POST /oauth/token   form grant_type=password&username=&password=, with the client's Basic credentials
                      (data/lib_redpack.json). Known user: {"access_token","refresh_token","token_type","expires_in"};
                      otherwise 400 {"error":"invalid_grant"} (401 {"error":"invalid_client"} for other client credentials).
  POST /guias         Bearer access token issued here; JSON array with one shipment (idClient, origin, target, parcels,
                      trackingNumber = the sender's folio). Checks the client id, the postal codes, each parcel's weight and
                      that the folio was not used before; answers a one-element array with the waybill per parcel and a
                      PDF label (base64). Errors: 401 {"error":"invalid_token"}, 400 {"code","message"}.
Tokens and used folios are kept while the server runs.
"""
import base64
import secrets
import threading
from urllib.parse import parse_qsl

import _common
from lib_mercadolibre import pdf_label

_lock = threading.Lock()
_tokens = set()
_folios = set()
_counter = [880000000]


def _token(headers, body):
    data = _common.load("lib_redpack.json")
    if headers.get("authorization") != "Basic " + data["client_credentials"]:
        return _common.answer(401, {"error": "invalid_client"})
    form = dict(parse_qsl(body.decode("utf-8", "replace")))
    if form.get("grant_type") != "password":
        return _common.answer(400, {"error": "unsupported_grant_type"})
    if data["users"].get(form.get("username")) != form.get("password"):
        return _common.answer(400, {"error": "invalid_grant", "error_description": "Bad credentials"})
    access, refresh = secrets.token_hex(16), secrets.token_hex(16)
    with _lock:
        _tokens.add(access)
    return _common.answer(200, {"access_token": access, "refresh_token": refresh, "token_type": "bearer", "expires_in": 3599})


def _guias(headers, body):
    auth = headers.get("authorization", "")
    with _lock:
        if not auth.startswith("Bearer ") or auth[7:] not in _tokens:
            return _common.answer(401, {"error": "invalid_token", "error_description": "Invalid access token"})
    req = _common.parse_json(body)
    if not isinstance(req, list) or len(req) != 1 or not isinstance(req[0], dict):
        return _common.answer(400, {"code": "400", "message": "A JSON array with one shipment is expected"})
    s = req[0]
    data = _common.load("lib_redpack.json")
    if s.get("idClient") not in data["clients"]:
        return _common.answer(400, {"code": "401", "message": "Cliente %s no registrado" % s.get("idClient")})
    for side in ("origin", "target"):
        if _common.place(str((s.get(side) or {}).get("zipCode", ""))) is None:
            return _common.answer(400, {"code": "402", "message": "Codigo postal de %s invalido" % side})
    parcels = s.get("parcels") or []
    if not parcels or any(not isinstance(p.get("weigth"), (int, float)) or p["weigth"] <= 0 for p in parcels):
        return _common.answer(400, {"code": "403", "message": "Peso de paquete invalido"})
    folio = str(s.get("trackingNumber") or "")
    with _lock:
        if not folio or folio in _folios:
            return _common.answer(400, {"code": "404", "message": "Folio %s ya utilizado o vacio" % folio})
        _folios.add(folio)
        out = []
        for p in parcels:
            _counter[0] += 1
            guia = str(_counter[0])
            label = pdf_label([["REDPACK", "Guia: %s" % guia, "Folio: %s  Pieza %s de %d" % (folio, p.get("piece"), len(parcels)),
                                "Para: %s" % s["target"].get("name"), s["target"].get("street", ""),
                                "CP %s %s" % (s["target"].get("zipCode"), s["target"].get("city", "")), "%s kg" % p["weigth"]]])
            out.append({"piece": p.get("piece"), "trackingNumber": guia, "label": base64.b64encode(label).decode()})
    return _common.answer(200, [{"trackingNumber": folio, "status": "DOCUMENTADA", "parcels": out}])


def handle(method, path, query, headers, body):
    if method != "POST":
        return 405, {"Allow": "POST"}, ""
    if path.rstrip("/") == "/oauth/token":
        return _token(headers, body)
    if path.rstrip("/") == "/guias":
        return _guias(headers, body)
    return _common.answer(404, {"error": "not_found"})
