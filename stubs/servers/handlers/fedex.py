"""Stand-in for the FedEx Rate web service v24 (SOAP 1.1, https://ws.fedex.com:443/web-services/rate),
called by ModelFedex._getFedexRate through the FedexRateWebReference proxy (getRates).

POST /fedex/rate with a SOAP envelope holding a RateRequest. The answer is a RateReply computed from
the request and data/fedex.json: the credentials must be known; origin and destination postal codes
give the zone (data/mx_zones.json); the billable weight is the larger of the package weight and
L*W*H/dim_divisor, rounded up to whole kg; the charge is base + per_kg * (kg - 1) of the service and
zone, plus fuel surcharge and IVA. A service that does not reach the destination region, or a weight
over its limit, gives HighestSeverity ERROR with a notification, as FedEx does. A body that is not
a RateRequest gets a SOAP fault (HTTP 500).
"""
import math
import xml.etree.ElementTree as ET
from xml.sax.saxutils import escape

import _common

NS = "http://fedex.com/ws/rate/v24"
SOAP = "http://schemas.xmlsoap.org/soap/envelope/"
Q = "{%s}" % NS


def _t(el, path):
    """Text at a /-separated path of v24 elements below el, or ''."""
    node = el
    for part in path.split("/"):
        node = node.find(Q + part) if node is not None else None
    return (node.text or "").strip() if node is not None and node.text else ""


def _fault(code, text):
    body = ('<?xml version="1.0" encoding="utf-8"?><soapenv:Envelope xmlns:soapenv="%s"><soapenv:Body>'
            '<soapenv:Fault><faultcode>soapenv:%s</faultcode><faultstring>%s</faultstring>'
            '</soapenv:Fault></soapenv:Body></soapenv:Envelope>'
            % (SOAP, code, escape(text)))
    return 500, {"Content-Type": "text/xml; charset=utf-8"}, body


def _notification(severity, code, message):
    return ("<Notifications><Severity>%s</Severity><Source>crs</Source><Code>%s</Code><Message>%s</Message>"
            "<LocalizedMessage>%s</LocalizedMessage></Notifications>"
            % (severity, code, escape(message), escape(message)))


def _reply(severity, notification, transaction_id, details=""):
    body = ('<?xml version="1.0" encoding="utf-8"?><SOAP-ENV:Envelope xmlns:SOAP-ENV="%s"><SOAP-ENV:Header/>'
            '<SOAP-ENV:Body><RateReply xmlns="%s"><HighestSeverity>%s</HighestSeverity>%s'
            '<TransactionDetail><CustomerTransactionId>%s</CustomerTransactionId></TransactionDetail>'
            '<Version><ServiceId>crs</ServiceId><Major>24</Major><Intermediate>0</Intermediate><Minor>0</Minor></Version>'
            '%s</RateReply></SOAP-ENV:Body></SOAP-ENV:Envelope>'
            % (SOAP, NS, severity, notification, escape(transaction_id), details))
    return 200, {"Content-Type": "text/xml; charset=utf-8"}, body


def _money(tag, currency, amount):
    return "<%s><Currency>%s</Currency><Amount>%.2f</Amount></%s>" % (tag, currency, amount, tag)


def handle(method, path, query, headers, body):
    if method != "POST":
        return 405, {"Allow": "POST"}, ""
    try:
        root = ET.fromstring(body)
    except ET.ParseError as e:
        return _fault("Client", "Unparseable request: %s" % e)
    req = root.find(".//" + Q + "RateRequest")
    if req is None:
        return _fault("Client", "Expected element RateRequest in namespace %s" % NS)
    data = _common.load("fedex.json")
    tid = _t(req, "TransactionDetail/CustomerTransactionId")
    if _t(req, "Version/ServiceId") != "crs" or _t(req, "Version/Major") != "24":
        return _reply("ERROR", _notification("ERROR", "1004", "Version is not supported."), tid)

    cred = {"key": _t(req, "WebAuthenticationDetail/UserCredential/Key"),
            "password": _t(req, "WebAuthenticationDetail/UserCredential/Password"),
            "account": _t(req, "ClientDetail/AccountNumber"), "meter": _t(req, "ClientDetail/MeterNumber")}
    if cred not in data["credentials"]:
        return _reply("ERROR", _notification("ERROR", "1000", "Authentication Failed"), tid)

    ship = req.find(Q + "RequestedShipment")
    if ship is None:
        return _fault("Client", "RequestedShipment is required")
    service = _t(ship, "ServiceType")
    from_cp = _t(ship, "Shipper/Address/PostalCode")
    to_cp = _t(ship, "Recipient/Address/PostalCode")
    if _common.place(from_cp) is None:
        return _reply("ERROR", _notification("ERROR", "522", "Origin postal code missing or invalid."), tid)
    dest = _common.place(to_cp)
    if dest is None:
        return _reply("ERROR", _notification("ERROR", "521", "Destination postal code missing or invalid."), tid)
    svc = data["services"].get(service)
    if svc is None or dest["region"] not in svc["regions"]:
        return _reply("ERROR", _notification("ERROR", "556", "There are no valid services available."), tid)

    billable = 0.0
    actual = 0.0
    dim_total = 0.0
    items = ship.findall(Q + "RequestedPackageLineItems")
    if not items:
        return _reply("ERROR", _notification("ERROR", "2463", "Package 1 - Weight is missing or invalid."), tid)
    for n, item in enumerate(items, 1):
        count = int(_t(item, "GroupPackageCount") or "1")
        try:
            kg = float(_t(item, "Weight/Value"))
        except ValueError:
            kg = 0
        if kg <= 0:
            return _reply("ERROR", _notification("ERROR", "2463", "Package %d - Weight is missing or invalid." % n), tid)
        if _t(item, "Weight/Units") == "LB":
            kg = kg * 0.45359237
        dims = [_t(item, "Dimensions/" + d) for d in ("Length", "Width", "Height")]
        dim_kg = 0.0
        if all(dims):
            cm = [float(d) * (2.54 if _t(item, "Dimensions/Units") == "IN" else 1) for d in dims]
            dim_kg = cm[0] * cm[1] * cm[2] / data["dim_divisor"]
        weight = math.ceil(max(kg, dim_kg))
        if weight > svc["max_kg"]:
            return _reply("ERROR", _notification("ERROR", "868", "Package %d - Weight exceeds the maximum of %d kg for this service." % (n, svc["max_kg"])), tid)
        billable += weight * count
        actual += kg * count
        dim_total += dim_kg * count

    z = _common.zone(from_cp, to_cp)
    base = svc["base"][z - 1] + svc["per_kg"][z - 1] * (billable - 1)
    fuel = round(base * data["fuel_surcharge_percent"] / 100.0, 2)
    net_freight = round(base, 2)
    fedex_charge = net_freight + fuel
    taxes = round(fedex_charge * data["iva_percent"] / 100.0, 2)
    total = round(fedex_charge + taxes, 2)
    cur = data["currency"]
    method_used = "DIM" if dim_total > actual else "ACTUAL"
    detail = ("<ShipmentRateDetail><RateType>PAYOR_ACCOUNT_SHIPMENT</RateType><RateScale>%s</RateScale>"
              "<RateZone>%d</RateZone><RatedWeightMethod>%s</RatedWeightMethod>"
              "<FuelSurchargePercent>%.2f</FuelSurchargePercent>"
              "<TotalBillingWeight><Units>KG</Units><Value>%.1f</Value></TotalBillingWeight>"
              "<TotalDimWeight><Units>KG</Units><Value>%.1f</Value></TotalDimWeight>"
              "%s%s%s%s%s%s"
              "<Surcharges><SurchargeType>FUEL</SurchargeType><Level>PACKAGE</Level><Description>Fuel</Description>%s</Surcharges>"
              "<Taxes><TaxType>VAT</TaxType><Description>IVA</Description>%s</Taxes>"
              "</ShipmentRateDetail>"
              % (service, z, method_used, data["fuel_surcharge_percent"], billable, dim_total,
                 _money("TotalBaseCharge", cur, net_freight), _money("TotalNetFreight", cur, net_freight),
                 _money("TotalSurcharges", cur, fuel), _money("TotalNetFedExCharge", cur, fedex_charge),
                 _money("TotalTaxes", cur, taxes), _money("TotalNetCharge", cur, total),
                 _money("Amount", cur, fuel), _money("Amount", cur, taxes)))
    details = ("<RateReplyDetails><ServiceType>%s</ServiceType><PackagingType>%s</PackagingType>"
               "<DestinationServiceArea>%s</DestinationServiceArea><TransitTime>%s</TransitTime>"
               "<ActualRateType>PAYOR_ACCOUNT_SHIPMENT</ActualRateType>"
               "<RatedShipmentDetails>%s</RatedShipmentDetails></RateReplyDetails>"
               % (service, _t(ship, "PackagingType") or "YOUR_PACKAGING", dest["state_code"], svc["transit"], detail))
    return _reply("SUCCESS", _notification("SUCCESS", "0", "Request was successfully processed."), tid, details)
