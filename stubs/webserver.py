#!/usr/bin/env python3
"""Stand-in for the update server (www.alriro.example) and the audit server (audit.alriro.example).

The programs reach it as their HTTP proxy (http_proxy=http://127.0.0.1:PORT), so the request line
carries the full address. GET serves www.alriro.example/downloads/NAME from STATE/downloads/NAME;
POST keeps each received report in STATE/audit/ (one file a post) and answers 200, or 500 when it
cannot keep it.
Usage: webserver.py PORT STATE
"""
import http.server, os, sys, time
from urllib.parse import urlsplit

STATE = sys.argv[2]


class Handler(http.server.BaseHTTPRequestHandler):
    def do_GET(self):
        url = urlsplit(self.path)
        name = url.path.rsplit("/", 1)[-1]
        path = os.path.join(STATE, "downloads", name)
        if url.hostname != "www.alriro.example" or not url.path.startswith("/downloads/") or not os.path.isfile(path):
            self.send_error(404)
            return
        with open(path, "rb") as f:
            body = f.read()
        self.send_response(200)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def do_POST(self):
        body = self.rfile.read(int(self.headers.get("Content-Length", 0)))
        folder = os.path.join(STATE, "audit")
        try:
            os.makedirs(folder, exist_ok=True)
            with open(os.path.join(folder, "%d.txt" % time.time_ns()), "wb") as f:
                f.write(body)
        except OSError:
            self.send_error(500)
            return
        self.send_response(200)
        self.send_header("Content-Length", "0")
        self.end_headers()


http.server.ThreadingHTTPServer(("127.0.0.1", int(sys.argv[1])), Handler).serve_forever()
