#!/usr/bin/env python3
# Stand-in for the vendor's web hosts (update server, log upload, web site), which no run or
# test may reach. Listens on 127.0.0.1 only and is reached as the program's HTTP proxy (the
# proxy settings, or http_proxy under Mono), so requests come with absolute URIs: they are
# served by path whatever the host, and nothing is ever forwarded.
#   .../update.php?old=V...        empty body when V >= the held version, else "<held>|<text>"
#   .../autoupdate/AutoUpdate.exe  the bytes of the file given by --autoupdate
#   POST multipart/form-data       the uploaded file is stored in <state-dir>/upload/<name>
#   /_set?version=V                sets the held version (also kept in <state-dir>/version)
#   any other GET                  an HTML page (the proxy test wants more than 100 characters)
# Its own process id is written to <state-dir>/pid.
# Python 3 standard library only.
import argparse
import email
import os
import sys
import tempfile
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import urlsplit, parse_qs


def version_key(v):
    parts = []
    for p in (v or "").strip().split("."):
        parts.append(int(p) if p.isdigit() else -1)
    return parts + [0] * (4 - len(parts))


class Handler(BaseHTTPRequestHandler):
    protocol_version = "HTTP/1.1"

    def version_file(self):
        return os.path.join(self.server.state_dir, "version")

    def held_version(self):
        with open(self.version_file()) as f:
            return f.read().strip()

    def reply(self, code, body, ctype="text/plain"):
        self.send_response(code)
        self.send_header("Content-Type", ctype)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        if self.command != "HEAD":
            self.wfile.write(body)

    def read_body(self):
        n = int(self.headers.get("Content-Length") or 0)
        return self.rfile.read(n) if n > 0 else b""

    def handle_any(self):
        parts = urlsplit(self.path)
        path = parts.path.lower()
        query = parse_qs(parts.query)
        body = self.read_body()

        if path.endswith("/_set"):
            v = query.get("version", [""])[0]
            with open(self.version_file(), "w") as f:
                f.write(v)
            return self.reply(200, ("version=" + v).encode())

        if path.endswith("/update.php"):
            held = self.held_version()
            old = query.get("old", [""])[0]
            if version_key(old) >= version_key(held):
                return self.reply(200, b"")
            text = "%s|Version %s is available (you have %s)." % (held, held, old)
            return self.reply(200, text.encode())

        if path.endswith("/autoupdate/autoupdate.exe"):
            if not self.server.autoupdate or not os.path.isfile(self.server.autoupdate):
                return self.reply(404, b"no updater file")
            with open(self.server.autoupdate, "rb") as f:
                return self.reply(200, f.read(), "application/octet-stream")

        ctype = self.headers.get("Content-Type") or ""
        if self.command == "POST" and ctype.startswith("multipart/form-data"):
            msg = email.message_from_bytes(b"Content-Type: " + ctype.encode() + b"\r\n\r\n" + body)
            stored = []
            for part in msg.walk():
                name = part.get_filename()
                if name:
                    name = os.path.basename(name.replace("\\", "/"))
                    updir = os.path.join(self.server.state_dir, "upload")
                    os.makedirs(updir, exist_ok=True)
                    with open(os.path.join(updir, name), "wb") as f:
                        f.write(part.get_payload(decode=True) or b"")
                    stored.append(name)
            if not stored:
                return self.reply(400, b"no file in upload")
            return self.reply(200, ("stored " + " ".join(stored)).encode())

        if self.command in ("GET", "HEAD"):
            page = ("<html><head><title>Vendor stand-in</title></head><body>"
                    "<h1>Local stand-in for the vendor's web site</h1>"
                    "<p>Host asked for: %s. Path: %s. Update version held: %s.</p>"
                    "</body></html>" % (parts.netloc or self.headers.get("Host", ""),
                                         parts.path, self.held_version()))
            return self.reply(200, page.encode(), "text/html")

        return self.reply(405, b"not served here")

    do_GET = do_POST = do_HEAD = do_PUT = handle_any

    def do_CONNECT(self):
        self.reply(405, b"no tunnels: nothing is forwarded")


def main():
    ap = argparse.ArgumentParser(description="local stand-in for the vendor's web hosts")
    ap.add_argument("port", nargs="?", type=int, default=8765)
    ap.add_argument("--version", help="update version to hold (kept in <state-dir>/version)")
    ap.add_argument("--state-dir", default=os.path.join(tempfile.gettempdir(), "vendorserver"))
    ap.add_argument("--autoupdate", help="file served as autoupdate/AutoUpdate.exe")
    a = ap.parse_args()

    os.makedirs(a.state_dir, exist_ok=True)
    vf = os.path.join(a.state_dir, "version")
    if a.version is not None or not os.path.exists(vf):
        with open(vf, "w") as f:
            f.write(a.version or "0.0.0.0")

    srv = ThreadingHTTPServer(("127.0.0.1", a.port), Handler)
    with open(os.path.join(a.state_dir, "pid"), "w") as f:
        f.write(str(os.getpid()))
    srv.state_dir = a.state_dir
    srv.autoupdate = a.autoupdate
    print("vendorserver listening on 127.0.0.1:%d, state in %s" % (a.port, a.state_dir), flush=True)
    try:
        srv.serve_forever()
    except KeyboardInterrupt:
        pass


if __name__ == "__main__":
    main()
