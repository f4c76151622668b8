"""Stand-in for Liverpool's logistics endpoint that registers a seller's own label for an order (mdlLiverpool.
ConfirmacionShippingLavelLP; its address is kept in m_configuration ENPOINT-LP -> http://127.0.0.1:8099/lib_liverpoollp/guias,
the key in LIVERPOOL-TOKEN).

POST /guias   header apikey (data/lib_liverpoollp.json); JSON {"hdr":{"remitente":{...,"remision","referencia","centro"},
    "destinatario":{...,"cp_cliente"},"totales":{"no_bultos","peso_total"}},"articulos":[...],"pl3":{"id","alias"},
    "guiaid","etiqueta"(base64 PDF)}.
Answers {"TipoRespuesta":"OK","Respuesta":...} when the key is known, the remision has 10 characters and the referencia is
remision + "000001" + centro, the postal code is Mexican, there is at least one package with a weight, the carrier status
is one Liverpool knows, and the label is a PDF whose guide was not registered before; otherwise
{"TipoRespuesta":"ERR","Respuesta":<reason>} (401 for an unknown key). Registered guides are kept while the server runs.
"""
import base64
import binascii
import threading

import _common

_lock = threading.Lock()
_guides = {}


def _err(reason, status=200):
    return _common.answer(status, {"TipoRespuesta": "ERR", "Respuesta": reason})


def handle(method, path, query, headers, body):
    data = _common.load("lib_liverpoollp.json")
    if method != "POST" or path.rstrip("/") != "/guias":
        return _err("Recurso no encontrado", 404)
    if headers.get("apikey") not in data["apikeys"]:
        return _err("apikey invalida", 401)
    req = _common.parse_json(body)
    if not isinstance(req, dict) or not isinstance(req.get("hdr"), dict):
        return _err("Cuerpo invalido")
    rem = req["hdr"].get("remitente") or {}
    remision = rem.get("remision", "")
    if len(remision) != 10 or rem.get("referencia") != remision + "000001" + str(rem.get("centro", "")):
        return _err("Remision o referencia invalidas")
    if _common.place((req["hdr"].get("destinatario") or {}).get("cp_cliente", "")) is None:
        return _err("Codigo postal del cliente invalido")
    arts = req.get("articulos") or []
    try:
        if not arts or any(float(a.get("peso") or 0) <= 0 for a in arts):
            return _err("Peso de articulo invalido")
    except ValueError:
        return _err("Peso de articulo invalido")
    pl3 = req.get("pl3") or {}
    if pl3.get("id") not in data["carrier_status"]:
        return _err("Estatus de paqueteria %s desconocido" % pl3.get("id"))
    guia = req.get("guiaid") or ""
    try:
        pdf = base64.b64decode(req.get("etiqueta") or "", validate=True)
    except (binascii.Error, ValueError):
        pdf = b""
    if not guia or not pdf.startswith(b"%PDF"):
        return _err("Guia o etiqueta invalidas")
    with _lock:
        if guia in _guides:
            return _err("La guia %s ya esta registrada para la remision %s" % (guia, _guides[guia]))
        _guides[guia] = remision
    return _common.answer(200, {"TipoRespuesta": "OK", "Respuesta": "Guia %s registrada para la remision %s (%s bultos)"
                                % (guia, remision, req["hdr"].get("totales", {}).get("no_bultos", ""))})
