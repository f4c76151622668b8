"""Helpers shared by the stand-in handlers (not a stand-in itself: server.py never routes to a
module whose name starts with "_")."""
import json
import os
import threading

DATA = os.path.join(os.path.dirname(os.path.dirname(os.path.abspath(__file__))), "data")
lock = threading.RLock()


def load(name):
    """Reads stubs/servers/data/<name>."""
    with open(os.path.join(DATA, name), encoding="utf-8") as f:
        return json.load(f)


def answer(status, obj, content_type="application/json; charset=utf-8"):
    body = obj if isinstance(obj, (str, bytes)) else json.dumps(obj, ensure_ascii=False)
    return status, {"Content-Type": content_type}, body


def parse_json(body):
    """The request body as JSON, or None when it is not JSON."""
    try:
        return json.loads(body.decode("utf-8") if isinstance(body, bytes) else body)
    except Exception:
        return None


_zones = None


def place(postal_code):
    """State record for a Mexican postal code ({"state_code","state","region"}), or None when the
    code is not five digits or its prefix is no Mexican state."""
    global _zones
    if _zones is None:
        _zones = load("mx_zones.json")
    cp = (postal_code or "").strip()
    if len(cp) != 5 or not cp.isdigit():
        return None
    return _zones["prefixes"].get(cp[:2])


def zone(from_cp, to_cp):
    """Rate zone 1..4 between two postal codes: 1 within a region, growing with the distance
    between regions; None when either code is unknown."""
    a, b = place(from_cp), place(to_cp)
    if a is None or b is None:
        return None
    return 1 + _zones["region_distance"][a["region"]][b["region"]]
