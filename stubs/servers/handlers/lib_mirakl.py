"""Stand-in for the Mirakl seller API of the Liverpool and Coppel marketplaces as the library's mdlLiverpool calls it
(settings LiverpoolApiUrl = http://127.0.0.1:8099/lib_mirakl/liverpool, CoppelApiUrl = .../lib_mirakl/coppel).

Data: data/lib_mirakl.json: per marketplace the API key it accepts (the Authorization header) and its orders. Paths:
  GET /<mkp>/api/orders?order_ids=a,b          OR11: {"orders":[...],"total_count":n} for the ids held
  PUT /<mkp>/api/orders/{id}/tracking           OR23: JSON {"carrier","carrier_name","carrier_url","tracking_number"};
                                                 the order must be SHIPPING; kept on the order; 204
  PUT /<mkp>/api/orders/{id}/ship               OR24: SHIPPING -> SHIPPED (a tracking number is needed first); 204
  GET /<mkp>/api/orders/documents/download?order_ids=&document_codes=<label code>
                                                 OR73: a zip holding one label PDF per package of each order (drawn from
                                                 the order's carrier, tracking number and address); the label code is the
                                                 marketplace's (Guia for Liverpool, SHIPPING_LABEL for Coppel); an order
                                                 with "label_format": "ZPL" gets ZPL text under the same .pdf names; 404
                                                 when no order has a tracking number
Errors follow Mirakl's shape {"status","message"}: 401 for an unknown key, 404 for an unknown order, 400 for a state
the order is not in. Changes are kept while the server runs.
"""
import io
import threading
import zipfile

import _common
from lib_mercadolibre import pdf_label

_lock = threading.Lock()
_state = None


def _data():
    global _state
    with _lock:
        if _state is None:
            _state = _common.load("lib_mirakl.json")
        return _state


def _err(status, message):
    return _common.answer(status, {"status": status, "message": message})


def handle(method, path, query, headers, body):
    parts = [p for p in path.split("/") if p]
    data = _data()
    mkp = data["marketplaces"].get(parts[0] if parts else "")
    if mkp is None:
        return _err(404, "unknown marketplace")
    if headers.get("authorization") != mkp["api_key"]:
        return _err(401, "Unauthorized")
    parts = parts[1:]
    if parts[:2] != ["api", "orders"]:
        return _err(404, "unknown resource")
    orders = mkp["orders"]
    with _lock:
        if len(parts) == 2 and method == "GET":
            ids = [i for i in query.get("order_ids", "").split(",") if i]
            found = [orders[i] for i in ids if i in orders]
            return _common.answer(200, {"orders": found, "total_count": len(found)})
        if parts[2:] == ["documents", "download"] and method == "GET":
            ids = [i for i in query.get("order_ids", "").split(",") if i]
            if mkp["label_code"] not in query.get("document_codes", mkp["label_code"]).split(","):
                return _err(404, "No document of type %s" % query.get("document_codes"))
            buf = io.BytesIO()
            count = 0
            with zipfile.ZipFile(buf, "w") as z:
                for i in ids:
                    o = orders.get(i)
                    if o is None or not o.get("shipping_tracking"):
                        continue
                    addr = o["customer"]["shipping_address"]
                    packages = int(o.get("packages", 1))
                    for n in range(1, packages + 1):
                        lines = ["%s  %s" % (o.get("shipping_company") or "", o.get("shipping_type_code") or ""),
                                 "Guia: %s" % o["shipping_tracking"], "Pedido: %s  Paquete %d de %d" % (i, n, packages),
                                 "%s %s" % (addr["firstname"], addr["lastname"]), addr["street_1"],
                                 "CP %s %s" % (addr["zip_code"], addr["city"])]
                        if o.get("label_format") == "ZPL":
                            label = ("^XA\n" + "".join("^FO40,%d^A0N,30,30^FD%s^FS\n" % (40 + 40 * k, l)
                                                        for k, l in enumerate(lines)) + "^XZ\n").encode("utf-8")
                        else:
                            label = pdf_label([lines])
                        z.writestr("%s/%s-%s-%d.pdf" % (i, i, mkp["label_code"], n), label)
                        count += 1
            if count == 0:
                return _err(404, "No document found for orders %s" % ",".join(ids))
            return 200, {"Content-Type": "application/octet-stream"}, buf.getvalue()
        if len(parts) == 4 and parts[3] in ("tracking", "ship") and method == "PUT":
            o = orders.get(parts[2])
            if o is None:
                return _err(404, "Order %s not found" % parts[2])
            if o["order_state"] != "SHIPPING":
                return _err(400, "Order %s is %s, not SHIPPING" % (parts[2], o["order_state"]))
            if parts[3] == "tracking":
                req = _common.parse_json(body)
                if not isinstance(req, dict) or not req.get("tracking_number"):
                    return _err(400, "tracking_number is required")
                o["shipping_tracking"] = req["tracking_number"]
                o["shipping_company"] = req.get("carrier_name") or req.get("carrier") or o.get("shipping_company")
                o["shipping_tracking_url"] = req.get("carrier_url")
            else:
                if not o.get("shipping_tracking"):
                    return _err(400, "Order %s has no tracking number" % parts[2])
                o["order_state"] = "SHIPPED"
            return 204, {}, b""
    return _err(404, "unknown resource")
