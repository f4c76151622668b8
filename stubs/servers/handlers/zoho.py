"""Stand-in for Zoho (accounts token refresh and Creator API v2, https://creator.zoho.com), called by
modelZoho: _RefreshZohoToken and _AddZohoRecord (SaleOrderExtraction), _SearchInZohoForms and
_UpdateZohoRecord.

  POST  /zoho/oauth/v2/token?refresh_token&client_id&client_secret&grant_type=refresh_token
        -> {"access_token","api_domain","token_type","expires_in"} or {"error":"invalid_code"}
  POST  /zoho/api/v2/<owner>/<app>/form/<form>            {"data":{...}}  -> {"code":3000,"data":{"ID"}}
  GET   /zoho/api/v2/<owner>/<app>/report/<report>?criteria=<field>==<value>
  PATCH /zoho/api/v2/<owner>/<app>/report/<report>/<ID>   {"data":{...}}

Creator calls need "Authorization: Zoho-oauthtoken <token>" with a token from data/zoho.json or one
issued by the refresh; otherwise code 1030 (HTTP 401). Unknown application, form or report: code 2892
(404); a record missing a required field: code 3001 (400). Records are kept while the server runs.
"""
import re
import secrets

import _common

_tokens = None
_records = {}
_next_id = [4432000000100001]


def _creator(data):
    return data["creator"]


def _find_form(data, owner, app, form=None, report=None):
    forms = _creator(data).get(owner, {}).get(app, {}).get("forms", {})
    for name, f in forms.items():
        if (form and name == form) or (report and f["report"] == report):
            return name, f
    return None, None


def handle(method, path, query, headers, body):
    global _tokens
    data = _common.load("zoho.json")
    with _common.lock:
        if _tokens is None:
            _tokens = set(data["tokens"])
        parts = [p for p in path.split("/") if p]
        if parts == ["oauth", "v2", "token"] and method == "POST":
            o = data["oauth"]
            if (query.get("grant_type") != "refresh_token" or query.get("client_id") != o["client_id"]
                    or query.get("client_secret") != o["client_secret"] or query.get("refresh_token") != o["refresh_token"]):
                return _common.answer(200, {"error": "invalid_code"})
            token = "1000." + secrets.token_hex(16) + "." + secrets.token_hex(16)
            _tokens.add(token)
            return _common.answer(200, {"access_token": token, "api_domain": "https://www.zohoapis.com",
                                        "token_type": "Bearer", "expires_in": 3600})
        if len(parts) < 6 or parts[:2] != ["api", "v2"]:
            return _common.answer(404, {"code": 2892, "description": "No such resource %s" % path})
        auth = headers.get("authorization", "")
        if not auth.startswith("Zoho-oauthtoken ") or auth[len("Zoho-oauthtoken "):] not in _tokens:
            return _common.answer(401, {"code": 1030, "description": "Authorization Failure. The access token is either invalid or has expired."})
        owner, app, kind, name = parts[2:6]
        if kind == "form" and method == "POST" and len(parts) == 6:
            form, spec = _find_form(data, owner, app, form=name)
            if form is None:
                return _common.answer(404, {"code": 2892, "description": "No form named %s found in %s" % (name, app)})
            rec = (_common.parse_json(body) or {}).get("data")
            if not isinstance(rec, dict):
                return _common.answer(400, {"code": 3001, "description": "Invalid input: data must be an object"})
            missing = [f for f in spec["required"] if str(rec.get(f, "")).strip() == ""]
            if missing:
                return _common.answer(400, {"code": 3001, "error": ["%s is required" % f for f in missing],
                                            "description": "Invalid input"})
            rid = str(_next_id[0])
            _next_id[0] += 1
            _records.setdefault((owner, app, form), {})[rid] = dict(rec, ID=rid)
            return _common.answer(200, {"code": 3000, "data": {"ID": rid}, "message": "Data Added Successfully!"})
        if kind == "report":
            form, spec = _find_form(data, owner, app, report=name)
            if form is None:
                return _common.answer(404, {"code": 2892, "description": "No report named %s found in %s" % (name, app)})
            recs = _records.get((owner, app, form), {})
            if method == "GET" and len(parts) == 6:
                rows = list(recs.values())
                m = re.match(r'^\(?\s*(\w+)\s*==\s*"?([^")]*)"?\s*\)?$', query.get("criteria", ""))
                if m:
                    rows = [r for r in rows if str(r.get(m.group(1))) == m.group(2)]
                if not rows:
                    return _common.answer(200, {"code": 3100, "description": "No Data Available"})
                return _common.answer(200, {"code": 3000, "data": rows})
            if method == "PATCH" and len(parts) == 7:
                rec = recs.get(parts[6])
                if rec is None:
                    return _common.answer(404, {"code": 3100, "description": "No record with ID %s" % parts[6]})
                upd = (_common.parse_json(body) or {}).get("data")
                if not isinstance(upd, dict):
                    return _common.answer(400, {"code": 3001, "description": "Invalid input: data must be an object"})
                rec.update(upd)
                return _common.answer(200, {"code": 3000, "data": {"ID": parts[6]}, "message": "Data Updated Successfully!"})
        return _common.answer(404, {"code": 2892, "description": "No such resource %s %s" % (method, path)})
