#!/usr/bin/env python3
"""Stand-in HTTP server for the outside web services the WeldeNex program (and the MerchantBLLWPF
library) call: one program, one handler module per outside server.

A request to http://127.0.0.1:<STUB_PORT>/<name>/<rest> goes to the module
stubs/servers/handlers/<name>.py, which defines

    def handle(method, path, query, headers, body) -> (status, headers, body)

method   "GET", "POST", "PUT", "PATCH", "DELETE"
path     the rest of the path after /<name>, starting with "/" ("/" when empty)
query    dict of query parameters (first value of each), already URL-decoded
headers  dict of request headers, names lower-cased
body     request body as bytes (b"" when none)
returns  status int, dict of response headers, body as bytes or str (str is sent as UTF-8)

Handlers keep their data as files in stubs/servers/data/. Every request and its answer is appended
as one JSON line to $STUB_LOG_DIR/requests.jsonl (default /tmp/weldenex-stubs) so a test can read
what the program sent. Port: env STUB_PORT (default 8099); bound to 127.0.0.1 only.
"""
import importlib.util
import json
import os
import sys
import threading
import time
import traceback
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qsl, urlsplit

HERE = os.path.dirname(os.path.abspath(__file__))
HANDLERS = os.path.join(HERE, "handlers")
LOG_DIR = os.environ.get("STUB_LOG_DIR", "/tmp/weldenex-stubs")
sys.path.insert(0, HANDLERS)  # handlers share helpers in handlers/_common.py
_modules = {}
_lock = threading.Lock()
_log_lock = threading.Lock()


def _load(name):
    """Imports handlers/<name>.py once; None when there is no such module."""
    if name.startswith("_") or not name.replace("_", "").isalnum():
        return None
    with _lock:
        if name in _modules:
            return _modules[name]
        file = os.path.join(HANDLERS, name + ".py")
        if not os.path.isfile(file):
            return None
        spec = importlib.util.spec_from_file_location("stub_handler_" + name, file)
        mod = importlib.util.module_from_spec(spec)
        spec.loader.exec_module(mod)
        _modules[name] = mod
        return mod


def _journal(entry):
    os.makedirs(LOG_DIR, exist_ok=True)
    with _log_lock, open(os.path.join(LOG_DIR, "requests.jsonl"), "a", encoding="utf-8") as f:
        f.write(json.dumps(entry, ensure_ascii=False) + "\n")


class Handler(BaseHTTPRequestHandler):
    protocol_version = "HTTP/1.1"

    def _dispatch(self):
        parts = urlsplit(self.path)
        segs = parts.path.lstrip("/").split("/", 1)
        name = segs[0]
        rest = "/" + (segs[1] if len(segs) > 1 else "")
        query = dict(parse_qsl(parts.query, keep_blank_values=True))
        headers = {k.lower(): v for k, v in self.headers.items()}
        length = int(headers.get("content-length") or 0)
        body = self.rfile.read(length) if length > 0 else b""
        mod = _load(name)
        if mod is None:
            status, rheaders, rbody = 404, {"Content-Type": "text/plain"}, "no stand-in named %r" % name
        else:
            try:
                status, rheaders, rbody = mod.handle(self.command, rest, query, headers, body)
            except Exception:
                traceback.print_exc()
                status, rheaders, rbody = 500, {"Content-Type": "text/plain"}, traceback.format_exc()
        if isinstance(rbody, str):
            rbody = rbody.encode("utf-8")
        _journal({"time": time.strftime("%Y-%m-%dT%H:%M:%S"), "server": name, "method": self.command,
                  "path": rest, "query": query, "headers": headers,
                  "body": body.decode("utf-8", "replace"), "status": status,
                  "response": rbody.decode("utf-8", "replace")})
        self.send_response(status)
        for k, v in (rheaders or {}).items():
            self.send_header(k, v)
        self.send_header("Content-Length", str(len(rbody)))
        self.end_headers()
        if self.command != "HEAD":
            self.wfile.write(rbody)

    do_GET = do_POST = do_PUT = do_PATCH = do_DELETE = do_HEAD = _dispatch

    def log_message(self, fmt, *args):
        sys.stderr.write("stub %s %s\n" % (self.address_string(), fmt % args))


def main():
    port = int(os.environ.get("STUB_PORT", "8099"))
    server = ThreadingHTTPServer(("127.0.0.1", port), Handler)
    server.daemon_threads = True
    print("stand-in HTTP server on http://127.0.0.1:%d/<name>/..." % port, flush=True)
    server.serve_forever()


if __name__ == "__main__":
    main()
