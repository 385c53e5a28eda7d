#!/usr/bin/env python3
# Stand-in for the software vendor's web hosts (www.updatehost.example, www.salehost.example, ...)
# that Class_ocean calls: ocean.ashx (is an event such as softup allowed), pay_para.ashx (payment
# parameters), /xcx/splib.ashx (the upload on exit), /xcx/userlist.ashx (the download on exit).
# Plain HTTP on loopback; with --https also HTTPS (the built-in https addresses), with the certificate
# that tls_setup.sh makes and has this machine trust.
#   python3 vendor_server.py LOGFILE [PORT] [--https PORT]     (PORT 0 or none: any free port)
# It prints "port N" (then "https port N") once listening. Each request is appended to LOGFILE as one line:
#   METHOD <tab> path <tab> query and body, url-decoded
# The answer to a page is the file <page>.<type>.txt (type: the query's type, e.g. pay_para.ashx.wx.txt)
# or else <page>.txt beside LOGFILE (e.g. ocean.ashx.txt) when it exists, otherwise: ocean.ashx
# "allow=1", splib.ashx and userlist.ashx "ok=1", anything else empty.
import os, ssl, sys, threading, urllib.parse
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer

ARGS = sys.argv[1:]
HTTPS = int(ARGS.pop(ARGS.index("--https") + 1)) if "--https" in ARGS else None
if HTTPS is not None: ARGS.remove("--https")
LOG = os.path.abspath(ARGS[0])
CRT, KEY = "/usr/local/share/ca-certificates/fzsale-vendor-standin.crt", "/etc/ssl/private/fzsale-vendor-standin.key"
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

srv = ThreadingHTTPServer(("127.0.0.1", int(ARGS[1]) if len(ARGS) > 1 else 0), Handler)
if HTTPS is not None:
    tls = ThreadingHTTPServer(("127.0.0.1", HTTPS), Handler)
    ctx = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
    ctx.load_cert_chain(CRT, KEY)
    tls.socket = ctx.wrap_socket(tls.socket, server_side=True)
    threading.Thread(target=tls.serve_forever, daemon=True).start()
print("port %d" % srv.server_address[1], flush=True)
if HTTPS is not None: print("https port %d" % tls.server_address[1], flush=True)
srv.serve_forever()
