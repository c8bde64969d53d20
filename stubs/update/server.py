#!/usr/bin/env python3
"""Stand-in for the vendor's update server: an HTTP proxy on 127.0.0.1 that answers every
proxy-style request (GET http://any-host/path/NAME) with the file NAME from a folder, this one
unless another is given. Start the program with http_proxy=http://127.0.0.1:PORT so that the
update URL written in frmMain reaches it.

usage: server.py [PORT [FOLDER]]   (PORT defaults to 8089)
"""
import http.server, os, sys, urllib.parse

port = int(sys.argv[1]) if len(sys.argv) > 1 else 8089
folder = sys.argv[2] if len(sys.argv) > 2 else os.path.dirname(os.path.abspath(__file__))


class Handler(http.server.BaseHTTPRequestHandler):
    def do_GET(self):
        name = os.path.basename(urllib.parse.urlsplit(self.path).path)
        path = os.path.join(folder, name)
        if not name or not os.path.isfile(path):
            self.send_error(404)
            return
        with open(path, "rb") as f:
            body = f.read()
        self.send_response(200)
        self.send_header("Content-Type", "text/html; charset=utf-8")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)


http.server.ThreadingHTTPServer(("127.0.0.1", port), Handler).serve_forever()
