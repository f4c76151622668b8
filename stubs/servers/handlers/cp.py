"""Stand-in for the Mexican postal-code API (https://api-codigos-postales.herokuapp.com/v2/codigo_postal/<cp>),
called by ModelFedex._getPostalCodeinfo (ShippmentQuote, SaleOrderDetailForm return label) and
SaleOrderDetailForm.TxtShippingPostalcode_KeyPress.

GET /cp/v2/codigo_postal/<cp> answers {"codigo_postal","municipio","estado","colonias"} from
data/postal_codes.json; a five-digit code it does not hold comes back with empty municipio and estado
and no colonias, as the real service answers; anything that is not five digits gets HTTP 400.
"""
import _common

PREFIX = "/v2/codigo_postal/"


def handle(method, path, query, headers, body):
    if method != "GET" or not path.startswith(PREFIX):
        return _common.answer(404, {"error": "Not found"})
    cp = path[len(PREFIX):].strip("/")
    if len(cp) != 5 or not cp.isdigit():
        return _common.answer(400, {"error": "El código postal debe tener 5 dígitos: %s" % cp})
    known = _common.load("postal_codes.json")["codes"].get(cp)
    if known is None:
        return _common.answer(200, {"codigo_postal": cp, "municipio": "", "estado": "", "colonias": []})
    return _common.answer(200, {"codigo_postal": cp, "municipio": known["municipio"], "estado": known["estado"],
                                "colonias": known["colonias"]})
