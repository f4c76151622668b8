"""Stand-in for the Shopee Open Platform v2 logistics calls the library's mdlShopee makes (address kept in
m_configuration ENDPOINT_SHOPEE_API -> http://127.0.0.1:8099/lib_shopee).

POST /api/v2/logistics/create_shipping_document?partner_id=&timestamp=&access_token=&shop_id=&sign=
POST /api/v2/logistics/download_shipping_document?...same...
sign must be HMAC-SHA256(partner key, partner_id + path + timestamp + access_token + shop_id) in hex, with the partner,
shop and token known (data/lib_shopee.json) and the timestamp within 5 minutes; otherwise {"error":"error_sign" |
"error_auth" | "error_param", "message"}. The body {"order_list":[{"order_sn"[,"tracking_number"]}]} may also come
as a JSON string holding that text.
  create_shipping_document: each order must be held and READY_TO_SHIP, and the tracking number given must be its own;
      the document is then created: {"response":{"result_list":[{"order_sn","package_number"}]}}
  download_shipping_document: the PDF label (application/pdf) of orders whose document was created; otherwise
      {"error":"logistics.shipping_document_should_print_first"}.
Created documents are kept while the server runs.
"""
import hashlib
import hmac
import json
import threading
import time
import uuid

import _common
from lib_mercadolibre import pdf_label

_lock = threading.Lock()
_created = set()


def _err(error, message):
    return _common.answer(200 if error.startswith("logistics") else 403,
                          {"error": error, "message": message, "request_id": uuid.uuid4().hex})


def handle(method, path, query, headers, body):
    data = _common.load("lib_shopee.json")
    partner = data["partners"].get(query.get("partner_id", ""))
    if partner is None or query.get("shop_id") not in partner["shops"]:
        return _err("error_param", "partner_id or shop_id is invalid")
    base = query.get("partner_id", "") + path + query.get("timestamp", "") + query.get("access_token", "") + query.get("shop_id", "")
    if not hmac.compare_digest(hmac.new(partner["key"].encode(), base.encode(), hashlib.sha256).hexdigest(), query.get("sign", "")):
        return _err("error_sign", "Wrong sign.")
    if query.get("access_token") not in partner["access_tokens"]:
        return _err("error_auth", "Invalid access_token.")
    try:
        if abs(time.time() - int(query.get("timestamp", "0"))) > 300:
            return _err("error_param", "Timestamp is expired.")
    except ValueError:
        return _err("error_param", "Wrong timestamp.")
    req = _common.parse_json(body)
    if isinstance(req, str):
        req = _common.parse_json(req)
    orders = (req or {}).get("order_list") if isinstance(req, dict) else None
    if not orders:
        return _err("error_param", "order_list is required")
    held = data["orders"]
    with _lock:
        if path == "/api/v2/logistics/create_shipping_document":
            result = []
            for o in orders:
                h = held.get(o.get("order_sn"))
                if h is None:
                    return _err("logistics.order_not_found", "Order %s not found" % o.get("order_sn"))
                if h["status"] != "READY_TO_SHIP":
                    return _err("logistics.order_status_error", "Order %s is %s" % (o["order_sn"], h["status"]))
                if o.get("tracking_number") and o["tracking_number"] != h["tracking_number"]:
                    return _err("logistics.tracking_number_invalid", "Tracking number does not belong to order %s" % o["order_sn"])
                _created.add(o["order_sn"])
                result.append({"order_sn": o["order_sn"], "package_number": h["package_number"]})
            return _common.answer(200, {"error": "", "message": "", "request_id": uuid.uuid4().hex,
                                        "response": {"result_list": result}})
        if path == "/api/v2/logistics/download_shipping_document":
            missing = [o.get("order_sn") for o in orders if o.get("order_sn") not in _created]
            if missing:
                return _err("logistics.shipping_document_should_print_first", "Create the shipping document of %s first" % ",".join(map(str, missing)))
            pages = [["SHOPEE XPRESS", "Guia: %s" % held[o["order_sn"]]["tracking_number"], "Pedido: %s" % o["order_sn"],
                      "Paquete: %s" % held[o["order_sn"]]["package_number"], "Para: %s" % held[o["order_sn"]]["recipient"]] for o in orders]
            return 200, {"Content-Type": "application/pdf"}, pdf_label(pages)
    return _err("error_not_found", "Unknown path %s" % path)
