#!/usr/bin/env python3
# Stand-in for the software vendor's web hosts (www.updatehost.example, www.salehost.example, ...)
# that Class_ocean calls: ocean.ashx (is an event such as softup allowed), pay_para.ashx (payment
# parameters), /xcx/splib.ashx (the upload on exit), /xcx/userlist.ashx (the download on exit).
# Plain HTTP on loopback, no TLS.
#   python3 vendor_server.py LOGFILE [PORT]     (PORT 0 or none: any free port)
# It prints "port N" once listening. Each request is appended to LOGFILE as one line:
#   METHOD <tab> path <tab> query and body, url-decoded
# The answer to a page is the file <page>.<type>.txt (type: the query's type, e.g. pay_para.ashx.wx.txt)
# or else <page>.txt beside LOGFILE (e.g. ocean.ashx.txt) when it exists, otherwise: ocean.ashx
# "allow=1", splib.ashx and userlist.ashx "ok=1", anything else empty.
import os, sys, urllib.parse
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer

LOG = os.path.abspath(sys.argv[1])
DEFAULTS = {"ocean.ashx": "allow=1\n", "splib.ashx": "ok=1\n", "userlist.ashx": "ok=1\n"}

class Handler(BaseHTTPRequestHandler):
    def answer(self, body):
        u = urllib.parse.urlsplit(self.path)
        page = u.path.rstrip("/").split("/")[-1]
        fields = "&".join(x for x in (u.query, body) if x)
        with open(LOG, "a", encoding="utf-8") as f:
            f.write("%s\t%s\t%s\n" % (self.command, u.path, urllib.parse.unquote_plus(fields)))
        kind = urllib.parse.parse_qs(u.query).get("type", [""])[0]
        names = [os.path.join(os.path.dirname(LOG), n + ".txt") for n in ([page + "." + kind] if kind else []) + [page]]
        names = [n for n in names if os.path.exists(n)]
        text = open(names[0], encoding="utf-8").read() if names else DEFAULTS.get(page, "")
        data = text.encode("utf-8")
        self.send_response(200)
        self.send_header("Content-Type", "text/plain; charset=utf-8")
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def do_GET(self):
        self.answer("")

    def do_POST(self):
        n = int(self.headers.get("Content-Length") or 0)
        self.answer(self.rfile.read(n).decode("utf-8"))

    def log_message(self, *a):
        pass

srv = ThreadingHTTPServer(("127.0.0.1", int(sys.argv[2]) if len(sys.argv) > 2 else 0), Handler)
print("port %d" % srv.server_address[1], flush=True)
srv.serve_forever()
