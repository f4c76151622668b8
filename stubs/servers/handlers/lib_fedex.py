"""Stand-in for the FedEx services the library's clsFedex calls besides rating (rates go to fedex.py, shared with
the program):

  POST /lib_fedex/ship   SOAP 1.1, Ship Service v26 processShipment (setting FedexShipServiceUrl). Checks the
        credentials (data/fedex.json, as fedex.py), the version, the service against the destination region
        (data/mx_zones.json) and each piece's weight. A request without MasterTrackingId opens a shipment: a new
        master tracking number, PackageCount pieces expected (at least 1). One with MasterTrackingId adds the piece
        SequenceNumber to that open shipment: an unknown master, a repeated or out-of-range sequence number is an
        ERROR reply. Each piece gets a tracking number and a PDF label showing it.
  POST /lib_fedex/cartaporte/customers   JSON {"Comment","CustomerCartaPorteFdx":{"Guia","Ubicaciones","Mercancias"}}
        (setting FedexCartaPorteUrl). "status":"200" when the Guia was issued here, the locations hold an origin and
        a destination with Mexican postal codes and NumTotalMercancias matches the goods' quantities; otherwise
        "status":"400" with the reasons.
State (shipments opened) is kept while the server runs.
"""
import base64
import json
import threading
import xml.etree.ElementTree as ET
from xml.sax.saxutils import escape

import _common
from lib_mercadolibre import pdf_label

NS = "http://fedex.com/ws/ship/v26"
SOAP = "http://schemas.xmlsoap.org/soap/envelope/"
_lock = threading.Lock()
_ships = {}
_counter = [794000000000]


def _find(el, path):
    """First element along a /-separated path of local names (any namespace), or None."""
    for part in path.split("/"):
        if el is None:
            return None
        el = next((c for c in el if c.tag.rsplit("}", 1)[-1] == part), None)
    return el


def _t(el, path):
    node = _find(el, path)
    return (node.text or "").strip() if node is not None and node.text else ""


def _all(el, name):
    return [c for c in el if c.tag.rsplit("}", 1)[-1] == name]


def _envelope(inner):
    return 200, {"Content-Type": "text/xml; charset=utf-8"}, (
        '<?xml version="1.0" encoding="utf-8"?><SOAP-ENV:Envelope xmlns:SOAP-ENV="%s"><SOAP-ENV:Body>%s</SOAP-ENV:Body>'
        '</SOAP-ENV:Envelope>' % (SOAP, inner))


def _reply(severity, code, message, detail=""):
    return _envelope('<ProcessShipmentReply xmlns="%s"><HighestSeverity>%s</HighestSeverity><Notifications><Severity>%s</Severity>'
                     '<Source>ship</Source><Code>%s</Code><Message>%s</Message></Notifications>'
                     '<Version><ServiceId>ship</ServiceId><Major>26</Major><Intermediate>0</Intermediate><Minor>0</Minor></Version>%s'
                     '</ProcessShipmentReply>' % (NS, severity, severity, code, escape(message), detail))


def _fault(text):
    return 500, {"Content-Type": "text/xml; charset=utf-8"}, (
        '<?xml version="1.0" encoding="utf-8"?><soapenv:Envelope xmlns:soapenv="%s"><soapenv:Body><soapenv:Fault>'
        '<faultcode>soapenv:Client</faultcode><faultstring>%s</faultstring></soapenv:Fault></soapenv:Body></soapenv:Envelope>'
        % (SOAP, escape(text)))


def _ship(body):
    try:
        root = ET.fromstring(body)
    except ET.ParseError as e:
        return _fault("Unparseable request: %s" % e)
    req = next((e for e in root.iter() if e.tag.rsplit("}", 1)[-1] == "ProcessShipmentRequest"), None)
    if req is None:
        return _fault("Expected element ProcessShipmentRequest")
    data = _common.load("fedex.json")
    if _t(req, "Version/ServiceId") != "ship" or _t(req, "Version/Major") != "26":
        return _reply("ERROR", "1004", "Version is not supported.")
    cred = {"key": _t(req, "WebAuthenticationDetail/UserCredential/Key"),
            "password": _t(req, "WebAuthenticationDetail/UserCredential/Password"),
            "account": _t(req, "ClientDetail/AccountNumber"), "meter": _t(req, "ClientDetail/MeterNumber")}
    if cred not in data["credentials"]:
        return _reply("ERROR", "1000", "Authentication Failed")
    ship = _find(req, "RequestedShipment")
    if ship is None:
        return _fault("RequestedShipment is required")
    service = _t(ship, "ServiceType")
    dest = _common.place(_t(ship, "Recipient/Address/PostalCode"))
    if _common.place(_t(ship, "Shipper/Address/PostalCode")) is None:
        return _reply("ERROR", "522", "Origin postal code missing or invalid.")
    if dest is None:
        return _reply("ERROR", "521", "Destination postal code missing or invalid.")
    svc = data["services"].get(service)
    if svc is None or dest["region"] not in svc["regions"]:
        return _reply("ERROR", "556", "There are no valid services available.")
    items = _all(ship, "RequestedPackageLineItems")
    if not items:
        return _reply("ERROR", "2463", "Package 1 - Weight is missing or invalid.")
    master = _t(ship, "MasterTrackingId/TrackingNumber")
    with _lock:
        if master:
            open_ship = _ships.get(master)
            if open_ship is None:
                return _reply("ERROR", "3543", "Master tracking number %s was not found." % master)
        else:
            _counter[0] += 1
            master = str(_counter[0])
            open_ship = _ships[master] = {"expected": max(1, int(_t(ship, "PackageCount") or "0") or 1), "pieces": {},
                                          "recipient": _t(ship, "Recipient/Contact/PersonName"), "service": service}
        details = []
        for item in items:
            try:
                kg = float(_t(item, "Weight/Value"))
            except ValueError:
                kg = 0
            if kg <= 0:
                return _reply("ERROR", "2463", "Package - Weight is missing or invalid.")
            seq = int(_t(item, "SequenceNumber") or "1")
            if seq in open_ship["pieces"] or seq > open_ship["expected"]:
                return _reply("ERROR", "3541", "Sequence number %d is repeated or above the %d pieces of shipment %s."
                              % (seq, open_ship["expected"], master))
            tracking = master if not open_ship["pieces"] else str(int(master) + 1000 * len(open_ship["pieces"]))
            open_ship["pieces"][seq] = tracking
            label = pdf_label([["FedEx %s" % service, "TRK# %s" % tracking, "MPS %s  Pieza %d de %d" % (master, seq, open_ship["expected"]),
                                "Para: %s" % _t(ship, "Recipient/Contact/PersonName"),
                                "CP %s" % _t(ship, "Recipient/Address/PostalCode"), "%.2f KG" % kg, _t(item, "ItemDescription")]])
            details.append('<CompletedPackageDetails><SequenceNumber>%d</SequenceNumber><TrackingIds><TrackingIdType>FEDEX</TrackingIdType>'
                           '<TrackingNumber>%s</TrackingNumber></TrackingIds><Label><ImageType>PDF</ImageType><Parts>'
                           '<DocumentPartSequenceNumber>1</DocumentPartSequenceNumber><Image>%s</Image></Parts></Label>'
                           '</CompletedPackageDetails>' % (seq, tracking, base64.b64encode(label).decode()))
    return _reply("SUCCESS", "0000", "Success",
                  '<CompletedShipmentDetail><MasterTrackingId><TrackingIdType>FEDEX</TrackingIdType><TrackingNumber>%s</TrackingNumber>'
                  '</MasterTrackingId>%s</CompletedShipmentDetail>' % (master, "".join(details)))


def _carta_porte(body):
    req = _common.parse_json(body)
    if isinstance(req, str):  # a JSON text sent as a JSON string
        req = _common.parse_json(req)
    if not isinstance(req, dict) or not isinstance(req.get("CustomerCartaPorteFdx"), dict):
        return _common.answer(400, {"status": "400", "errors": ["CustomerCartaPorteFdx is required"]})
    carta = req["CustomerCartaPorteFdx"]
    errors = []
    with _lock:
        issued = any(carta.get("Guia") == t for s in _ships.values() for t in s["pieces"].values())
    if not issued:
        errors.append("Guia %s no existe" % carta.get("Guia"))
    ubic = ((carta.get("Ubicaciones") or {}).get("Ubicacion")) or []
    if not any(u.get("Origen") for u in ubic) or not any(u.get("Destino") for u in ubic):
        errors.append("Ubicaciones requiere origen y destino")
    for u in ubic:
        cp = str((u.get("Domicilio") or {}).get("CodigoPostal", "")).zfill(5)  # sent as a number: 06000 arrives as 6000
        if _common.place(cp) is None:
            errors.append("CodigoPostal invalido: %s" % cp)
    merc = carta.get("Mercancias") or {}
    total = sum(int(m.get("Cantidad") or 0) for m in merc.get("Mercancia") or [])
    if not merc.get("Mercancia") or total != merc.get("NumTotalMercancias"):
        errors.append("NumTotalMercancias %s no coincide con %d" % (merc.get("NumTotalMercancias"), total))
    if errors:
        return _common.answer(200, {"status": "400", "errors": errors})
    return _common.answer(200, {"status": "200", "message": "Carta Porte registrada", "guia": carta["Guia"]})


def handle(method, path, query, headers, body):
    if method != "POST":
        return 405, {"Allow": "POST"}, ""
    if path.rstrip("/") == "/ship":
        return _ship(body)
    if path.rstrip("/") == "/cartaporte/customers":
        return _carta_porte(body)
    return 404, {"Content-Type": "text/plain"}, "unknown FedEx resource %s" % path
