#!/usr/bin/env python3
"""Stand-in for the web services that the suite reaches (Agenzia delle Entrate's TafDis,
Monografie and ArchiviSW, and the maker's site with its updates and guides), on 127.0.0.1.

Usage: python3 server.py PORT. The programs reach it when OK_GEO_WEB=http://127.0.0.1:PORT.
A request is answered by the service module (any other *.py beside this file) whose ROUTES maps
its path (without host) to a function(query) -> (status, content type, bytes); the answers are
built from files under stubs/. Any other path is served from files/ as it is, or 404.
"""
import glob, http.server, importlib.util, os, sys, threading, time, urllib.parse

HERE = os.path.dirname(os.path.abspath(__file__))
ROUTES = {}
for name in sorted(glob.glob(os.path.join(HERE, "*.py"))):
    if os.path.basename(name) != "server.py":
        spec = importlib.util.spec_from_file_location(os.path.basename(name)[:-3], name)
        module = importlib.util.module_from_spec(spec)
        spec.loader.exec_module(module)
        ROUTES.update({k.lower(): v for k, v in module.ROUTES.items()})


class Handler(http.server.BaseHTTPRequestHandler):
    def do_GET(self):
        url = urllib.parse.urlsplit(self.path)
        query = dict(urllib.parse.parse_qsl(url.query))
        route = ROUTES.get(url.path.lower())
        if route:
            status, kind, body = route(query)
        else:
            name = os.path.normpath(os.path.join(HERE, "files", url.path.lstrip("/")))
            if name.startswith(os.path.join(HERE, "files")) and os.path.isfile(name):
                status, kind = 200, "application/octet-stream"
                with open(name, "rb") as f:
                    body = f.read()
            else:
                status, kind, body = 404, "text/plain", b"not found"
        self.send_response(status)
        self.send_header("Content-Type", kind)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def log_message(self, *args):
        pass


def end_with_parent():
    """Ends the server when the program that started it (a test run) is gone."""
    parent = os.getppid()
    while os.getppid() == parent:
        time.sleep(1)
    os._exit(0)


if __name__ == "__main__":
    threading.Thread(target=end_with_parent, daemon=True).start()
    http.server.ThreadingHTTPServer(("127.0.0.1", int(sys.argv[1])), Handler).serve_forever()
