"""Stand-in for the Mercado Libre API (https://api.mercadolibre.com) as the library's mdlMercadoLibre calls it
(setting MercadoLibreApiUrl = http://127.0.0.1:8099/lib_mercadolibre).

Data: data/lib_mercadolibre.json (access tokens, orders, shipments). Every call needs a known token, as
"Authorization: Bearer <token>" or ?access_token=; otherwise 401 as Mercado Libre answers.
  GET  /orders/{id}                         the order held, or 404
  GET  /shipments/{id}                      the shipment held (with changes PUT since the start), or 404
  GET  /shipment_labels?shipment_ids=&response_type=pdf
                                            a 10x15 cm PDF label drawn from the shipment (carrier, tracking number,
                                            receiver, address) per shipment and a closing summary page;
                                            400 when a shipment is not ready_to_ship/shipped
  PUT  /shipments/{id}                      JSON body; status/tracking_number/receiver_id are checked and kept
  POST /shipments/{id}/seller_notifications JSON body with tracking; kept in the shipment's notifications
  POST /shipments/{id}/split                JSON packs or shipments (see below): one new shipment per pack, the old one cancelled
  POST /messages/action_guide/packs/{id}/option  JSON {"option_id","text"}: a message id, 400 for an unknown option
The module also gives pdf_label(), used by the other lib_* stand-ins that answer with label PDFs.
"""
import copy
import json
import threading

import _common

_lock = threading.Lock()
_state = None


def _data():
    global _state
    with _lock:
        if _state is None:
            _state = _common.load("lib_mercadolibre.json")
            _state["next_id"] = 90000000000
        return _state


def pdf_label(pages, width=283.46, height=425.2):
    """A PDF whose pages each show the given text lines (Helvetica), top to bottom."""
    objs = ["<< /Type /Catalog /Pages 2 0 R >>", None, "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>"]
    kids = []
    for lines in pages:
        ops = ["BT /F1 11 Tf 14 TL 20 %.2f Td" % (height - 30)]
        for line in lines:
            text = str(line).replace("\\", "\\\\").replace("(", "\\(").replace(")", "\\)")
            ops.append("(%s) Tj T*" % text.encode("latin-1", "replace").decode("latin-1"))
        ops.append("ET")
        stream = "\n".join(ops)
        objs.append("<< /Length %d >>\nstream\n%s\nendstream" % (len(stream.encode("latin-1")), stream))
        objs.append("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 %.2f %.2f] /Resources << /Font << /F1 3 0 R >> >> /Contents %d 0 R >>"
                    % (width, height, len(objs)))
        kids.append("%d 0 R" % len(objs))
    objs[1] = "<< /Type /Pages /Kids [%s] /Count %d >>" % (" ".join(kids), len(kids))
    out = b"%PDF-1.4\n"
    offsets = []
    for i, o in enumerate(objs, 1):
        offsets.append(len(out))
        out += ("%d 0 obj\n%s\nendobj\n" % (i, o)).encode("latin-1")
    xref = len(out)
    out += ("xref\n0 %d\n0000000000 65535 f \n" % (len(objs) + 1)).encode()
    out += "".join("%010d 00000 n \n" % off for off in offsets).encode()
    out += ("trailer\n<< /Size %d /Root 1 0 R >>\nstartxref\n%d\n%%%%EOF\n" % (len(objs) + 1, xref)).encode()
    return out


def _error(status, message, error):
    return _common.answer(status, {"message": message, "error": error, "status": status, "cause": []})


def handle(method, path, query, headers, body):
    data = _data()
    auth = headers.get("authorization", "")
    token = auth[7:] if auth.startswith("Bearer ") else query.get("access_token", "")
    if token not in data["tokens"]:
        return _error(401, "invalid access token", "unauthorized")
    parts = [p for p in path.split("/") if p]
    with _lock:
        if parts[:1] == ["orders"] and len(parts) == 2 and method == "GET":
            order = data["orders"].get(parts[1])
            return _common.answer(200, order) if order else _error(404, "Order not found", "not_found")
        if parts[:1] == ["shipment_labels"] and method == "GET":
            ids = [i for i in query.get("shipment_ids", "").split(",") if i]
            ships = [data["shipments"].get(i) for i in ids]
            if not ids or None in ships:
                return _error(404, "Shipment not found", "not_found")
            for s in ships:
                if s["status"] not in ("ready_to_ship", "shipped"):
                    return _error(400, "Shipment %s is %s, labels are printed once it is ready_to_ship" % (s["id"], s["status"]), "bad_request")
            pages = [["MERCADO ENVIOS", "Envio: %s" % s["id"], "Paqueteria: %s" % s["tracking_method"],
                      "Guia: %s" % s["tracking_number"], "Destinatario: %s" % s["receiver_address"]["receiver_name"],
                      s["receiver_address"]["address_line"], "CP %s %s" % (s["receiver_address"]["zip_code"], s["receiver_address"]["city"]["name"])]
                     for s in ships]
            # Mercado Libre ends the label file with a summary page (the library's layouts drop the last page).
            pages.append(["Resumen de impresion", "%d etiqueta(s)" % len(ships)] + ["Envio %s" % s["id"] for s in ships])
            if query.get("response_type", "pdf") != "pdf":
                return _common.answer(200, "\n".join("^XA^FD%s^FS^XZ" % " ".join(p) for p in pages), "text/plain")
            return 200, {"Content-Type": "application/pdf"}, pdf_label(pages)
        if parts[:1] == ["shipments"] and len(parts) >= 2:
            ship = data["shipments"].get(parts[1])
            if ship is None:
                return _error(404, "Shipment not found", "not_found")
            req = _common.parse_json(body) if body else {}
            if len(parts) == 2 and method == "GET":
                return _common.answer(200, ship)
            if len(parts) == 2 and method == "PUT":
                if not isinstance(req, dict):
                    return _error(400, "Invalid body", "bad_request")
                if "receiver_id" in req and str(req["receiver_id"]) != str(ship["receiver_id"]):
                    return _error(400, "receiver_id does not match the shipment", "bad_request")
                if req.get("status") and req["status"] not in ("shipped", "delivered", "not_delivered"):
                    return _error(400, "Invalid status %s" % req["status"], "bad_request")
                for k in ("status", "tracking_number", "substatus"):
                    if req.get(k):
                        ship[k] = req[k]
                return _common.answer(200, ship)
            if parts[2:] == ["seller_notifications"] and method == "POST":
                if not isinstance(req, dict) or not (req.get("tracking_number") or req.get("payload")):
                    return _error(400, "tracking_number is required", "bad_request")
                ship.setdefault("notifications", []).append(req)
                return _common.answer(201, {"shipment_id": ship["id"], "status": "received", "notifications": len(ship["notifications"])})
            if parts[2:] == ["split"] and method == "POST":
                # Two shapes: {"reason","packs":[{"package_id","orders":[{"id","quantity"}]}]} splits the quantity of
                # the orders over new packages (at least two, quantities adding up to what was bought);
                # {"shipments":[{"reason","description","orders":[{"id"}]}]} moves whole orders to a shipment of their own.
                req = req or {}
                groups = req.get("packs") or req.get("shipments") or []
                if req.get("packs") is not None and len(groups) < 2:
                    return _error(400, "A split needs at least two packs", "bad_request")
                if not groups:
                    return _error(400, "Nothing to split", "bad_request")
                if ship["status"] not in ("pending", "handling", "ready_to_ship"):
                    return _error(400, "Shipment %s is %s and cannot be split" % (ship["id"], ship["status"]), "bad_request")
                bought = {}
                for o in data["orders"].values():
                    if str(o.get("shipping", {}).get("id")) == str(ship["id"]):
                        bought[str(o["id"])] = sum(i.get("quantity", 1) for i in o.get("order_items", [])) or 1
                asked = {}
                for g in groups:
                    for o in g.get("orders") or []:
                        oid = str(o.get("id"))
                        if oid not in bought:
                            return _error(400, "Order %s is not in shipment %s" % (oid, ship["id"]), "bad_request")
                        asked[oid] = asked.get(oid, 0) + float(o.get("quantity") or bought[oid])
                for oid, q in asked.items():
                    if q > bought[oid] or (req.get("packs") is not None and q != bought[oid]):
                        return _error(400, "Order %s: %g units split, %g bought" % (oid, q, bought[oid]), "bad_request")
                made = []
                for g in groups:
                    data["next_id"] += 1
                    new = copy.deepcopy(ship)
                    new.update({"id": data["next_id"], "tracking_number": None, "status": "pending", "substatus": None,
                                "shipping_items": g.get("orders", [])})
                    data["shipments"][str(new["id"])] = new
                    made.append({"id": new["id"], "orders": g.get("orders", [])})
                ship["status"] = "cancelled"
                return _common.answer(200, {"id": ship["id"], "reason": req.get("reason") or groups[0].get("reason"), "shipments": made})
        if parts[:3] == ["messages", "action_guide", "packs"] and parts[4:] == ["option"] and method == "POST":
            req = _common.parse_json(body) or {}
            if req.get("option_id") not in ("REQUEST_VARIANTS", "REQUEST_BILLING_INFO", "SEND_INVOICE_LINK", "DELIVERY_PROMISE", "OTHER"):
                return _error(400, "Invalid option_id", "bad_request")
            if not req.get("text") or len(req["text"]) > 350 + 2000:
                return _error(400, "Invalid text", "bad_request")
            pack = parts[3]
            data["next_id"] += 1
            return _common.answer(201, {"id": "%x" % data["next_id"], "status": "available",
                                        "to": {"user_id": str(data["orders"].get(pack, {}).get("buyer", {}).get("id", ""))},
                                        "text": req["text"], "message_date": {"created": "2024-01-01T00:00:00.000Z"}})
    return _error(404, "Unknown resource %s %s" % (method, path), "not_found")
