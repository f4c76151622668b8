"""Stand-in for the FedEx return-label script (https://www.dashboard.example/_dashboard/go/fedex/
createTrackingLabel.php) and the label files it links to, called by SaleOrderDetailForm
(BtnReturnLabel: return label from the customer to warehouse 28).

POST /fedexlabel/createTrackingLabel.php with the JSON the form builds answers
{"error":0,"tracking_number":...,"url":"labels/<tracking>.pdf"} and keeps the label; it answers
{"error":1,"msg":<reason>} when a field is missing, a size is not a positive number, the weight is over
the limit or a postal code is no Mexican code. GET /fedexlabel/labels/<tracking>.pdf returns the kept
label as a one-page PDF.
"""
import _common

_labels = {}
REQUIRED = ["weight", "length", "width", "height", "shipper_name", "shipper_phone", "shipper_streetlines",
            "shipper_city", "shipper_statecode", "shipper_zipcode", "shipping_recipient", "shipping_address1",
            "shipping_city", "shipping_zipcode", "sale_order_id"]


def _pdf(lines):
    text = "BT /F1 11 Tf 40 760 Td 14 TL " + " ".join(
        "(%s) '" % l.replace("\\", "\\\\").replace("(", "\\(").replace(")", "\\)") for l in lines) + " ET"
    text = text.encode("latin-1", "replace")
    objs = [b"<< /Type /Catalog /Pages 2 0 R >>", b"<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
            b"<< /Type /Page /Parent 2 0 R /MediaBox [0 0 612 792] /Contents 4 0 R /Resources << /Font << /F1 5 0 R >> >> >>",
            b"<< /Length %d >>\nstream\n" % len(text) + text + b"\nendstream",
            b"<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>"]
    out, offsets = b"%PDF-1.4\n", []
    for n, o in enumerate(objs, 1):
        offsets.append(len(out))
        out += b"%d 0 obj\n" % n + o + b"\nendobj\n"
    xref = len(out)
    out += b"xref\n0 %d\n0000000000 65535 f \n" % (len(objs) + 1) + b"".join(b"%010d 00000 n \n" % o for o in offsets)
    out += b"trailer\n<< /Size %d /Root 1 0 R >>\nstartxref\n%d\n%%%%EOF\n" % (len(objs) + 1, xref)
    return out


def handle(method, path, query, headers, body):
    data = _common.load("fedexlabel.json")
    if method == "GET" and path.startswith("/labels/") and path.endswith(".pdf"):
        label = _labels.get(path[len("/labels/"):-4])
        if label is None:
            return 404, {"Content-Type": "text/plain"}, "label not found"
        return 200, {"Content-Type": "application/pdf"}, _pdf(label)
    if method != "POST" or path != "/createTrackingLabel.php":
        return _common.answer(404, {"error": 1, "msg": "Not found"})
    req = _common.parse_json(body)
    if not isinstance(req, dict):
        return _common.answer(200, {"error": 1, "msg": "Solicitud invalida: se esperaba JSON"})
    missing = [f for f in REQUIRED if not str(req.get(f, "")).strip()]
    if missing:
        return _common.answer(200, {"error": 1, "msg": "Faltan datos: " + ", ".join(missing)})
    try:
        size = {k: float(str(req[k])) for k in ("weight", "length", "width", "height")}
    except ValueError:
        return _common.answer(200, {"error": 1, "msg": "Peso y dimensiones deben ser numericos"})
    if min(size.values()) <= 0:
        return _common.answer(200, {"error": 1, "msg": "Peso y dimensiones deben ser mayores a cero"})
    if size["weight"] > data["max_kg"]:
        return _common.answer(200, {"error": 1, "msg": "El peso %.2f kg excede el maximo de %d kg" % (size["weight"], data["max_kg"])})
    for f in ("shipper_zipcode", "shipping_zipcode"):
        if _common.place(str(req[f])) is None:
            return _common.answer(200, {"error": 1, "msg": "Codigo postal invalido en %s: %s" % (f, req[f])})
    with _common.lock:
        tracking = str(data["first_tracking_number"] + len(_labels))
        _labels[tracking] = ["FedEx - Guia de retorno %s" % tracking,
                             "Remitente: %s, %s, %s %s, %s" % (req["shipper_name"], req["shipper_streetlines"], req["shipper_city"],
                                                             req["shipper_statecode"], req["shipper_zipcode"]),
                             "Destinatario: %s, %s, %s, %s" % (req["shipping_recipient"], req["shipping_address1"],
                                                            req["shipping_city"], req["shipping_zipcode"]),
                             "Paquete: %.2f kg, %gx%gx%g cm" % (size["weight"], size["length"], size["width"], size["height"]),
                             "Pedido: %s / %s" % (req["sale_order_id"], req.get("reference_order_number", ""))]
    return _common.answer(200, {"error": 0, "tracking_number": tracking, "url": "labels/%s.pdf" % tracking})
