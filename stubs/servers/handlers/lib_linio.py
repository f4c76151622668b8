"""Stand-in for the Linio Seller Center API (https://sellercenter-api.linio.com.co) as the library's mdlLinio and
mdlLinio2 call it (setting LinioApiUrl = http://127.0.0.1:8099/lib_linio).

GET or POST /?Action=...&Format=JSON&Timestamp=...&UserID=...&Version=1.0&Signature=...
The signature must be the HMAC-SHA256 (hex), under the API key of UserID (data/lib_linio.json), of the other
parameters in the order sent, URL-encoded as .NET's WebUtility.UrlEncode does with "=" and "&" left readable.
  GetOrderItems (OrderId)                          the order's items: OrderItem is one object, or a list for several
  SetStatusToPackedByMarketplace (OrderItemIds=[..], DeliveryType)   pending -> packed, gives a PackageId
  SetStatusToReadyToShip (OrderItemIds=[..], DeliveryType)           packed -> ready_to_ship, gives the tracking code
  GetDocument (DocumentType=shippingParcel, OrderItemIds=[..])       base64 PDF label of ready_to_ship items
Errors answer {"ErrorResponse":{"Head":{"RequestAction","ErrorType","ErrorCode","ErrorMessage"},"Body":""}}, as Linio
does (E007 signature, E009 access denied, E016 unknown item, E021 wrong status ...). Status changes are kept while the
server runs.
"""
import base64
import hashlib
import hmac
import threading
import uuid
from urllib.parse import quote_plus

import _common
from lib_mercadolibre import pdf_label

_lock = threading.Lock()
_state = None


def _data():
    global _state
    with _lock:
        if _state is None:
            _state = _common.load("lib_linio.json")
        return _state


def _head(action):
    return {"RequestId": str(uuid.uuid4()), "RequestAction": action, "ResponseType": "OrderItems",
            "Timestamp": "2024-05-01T00:00:00-06:00"}


def _error(action, code, message, status=400):
    return _common.answer(status, {"ErrorResponse": {"Head": {"RequestAction": action, "ErrorType": "Sender",
                                                              "ErrorCode": str(code), "ErrorMessage": message}, "Body": ""}})


def _signed(params, key):
    """HMAC of "k=v&..." (decoded values, in the order sent) encoded like WebUtility.UrlEncode, "=" and "&" kept."""
    text = "&".join("%s=%s" % (k, v) for k, v in params if k != "Signature")
    enc = quote_plus(text, safe="!*()").replace("%3D", "=").replace("%26", "&")
    return hmac.new(key.encode(), enc.encode(), hashlib.sha256).hexdigest()


def handle(method, path, query, headers, body):
    data = _data()
    action = query.get("Action", "")
    key = data["users"].get(query.get("UserID", ""))
    if key is None:
        return _error(action, 9, "E009: Access Denied", 403)
    if not hmac.compare_digest(_signed(query.items(), key), query.get("Signature", "")):
        return _error(action, 7, "E007: Login failed. Signature mismatching", 401)
    items = data["items"]
    with _lock:
        if action == "GetOrderItems":
            found = [i for i in items.values() if i["OrderId"] == query.get("OrderId")]
            if not found:
                return _error(action, 16, "E016: Invalid Order ID")
            return _common.answer(200, {"SuccessResponse": {"Head": _head(action), "Body": {"OrderItems": {
                "OrderItem": found[0] if len(found) == 1 else found}}}})
        ids = query.get("OrderItemIds", "").strip("[]").split(",")
        chosen = [items.get(i.strip()) for i in ids if i.strip()]
        if not chosen or None in chosen:
            return _error(action, 16, "E016: Invalid Order Item ID")
        if action == "SetStatusToPackedByMarketplace":
            if any(i["Status"] != "pending" for i in chosen):
                return _error(action, 21, "E021: Order item must be pending to be packed")
            for i in chosen:
                i["Status"] = "packed"
                i["PackageId"] = "PK" + i["OrderItemId"]
            return _common.answer(200, {"SuccessResponse": {"Head": _head(action), "Body": {"OrderItems": {"OrderItem": [
                {"OrderItemId": i["OrderItemId"], "PurchaseOrderId": i["OrderId"], "PurchaseOrderNumber": i["OrderNumber"],
                 "PackageId": i["PackageId"]} for i in chosen][0] if len(chosen) == 1 else [
                {"OrderItemId": i["OrderItemId"], "PackageId": i["PackageId"]} for i in chosen]}}}})
        if action == "SetStatusToReadyToShip":
            if any(i["Status"] != "packed" for i in chosen):
                return _error(action, 21, "E021: Order item must be packed before ready to ship")
            for i in chosen:
                i["Status"] = "ready_to_ship"
                i["TrackingCode"] = "LIN" + i["OrderItemId"]
            return _common.answer(200, {"SuccessResponse": {"Head": _head(action), "Body": {"OrderItems": {"OrderItem": {
                "PurchaseOrderId": chosen[0]["OrderId"], "PurchaseOrderNumber": chosen[0]["OrderNumber"]}}}}})
        if action == "GetDocument":
            if query.get("DocumentType") != "shippingParcel":
                return _error(action, 32, "E032: Document type is not valid")
            if any(i["Status"] != "ready_to_ship" for i in chosen):
                return _error(action, 34, "E034: Order Item must be ready to ship")
            pdf = pdf_label([[i["ShipmentProvider"], "Guia: %s" % i["TrackingCode"], "Pedido: %s" % i["OrderNumber"],
                              "Articulo: %s" % i["Sku"], "Para: %s" % i["Recipient"]] for i in chosen])
            return _common.answer(200, {"SuccessResponse": {"Head": _head(action), "Body": {"Documents": {"Document": {
                "DocumentType": "shippingParcel", "MimeType": "application/pdf", "File": base64.b64encode(pdf).decode()}}}}})
    return _error(action, 8, "E008: Invalid Action")
