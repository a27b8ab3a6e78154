#!/usr/bin/env python3
"""Stand-in for the maker's update server (not part of the program).

Serves the files of FOLDER (fidesc4_updateversion.txt with lines ver=, url=, filename=,
and the setup file it names) on 127.0.0.1. It also acts as an HTTP proxy: a request
for http://updates.example/fidesc4/NAME is answered with FOLDER/NAME, so the program's
fixed address reaches this machine when http_proxy points here. Requests for any other
host get 502 and nothing leaves the machine.

    python3 stubs/update_server.py FOLDER [--port 8765]
    http_proxy=http://127.0.0.1:8765 mono Fidesc4.exe

Prints "listening on PORT" once it is ready (--port 0 picks a free port).
"""
import argparse
import http.server
import os
import sys
import urllib.parse

HOST_NAME = "updates.example"


def make_handler(folder):
    class Handler(http.server.BaseHTTPRequestHandler):
        def do_GET(self):
            self.answer(send_body=True)

        def do_HEAD(self):
            self.answer(send_body=False)

        def answer(self, send_body):
            url = urllib.parse.urlsplit(self.path)
            if url.netloc and url.hostname not in (HOST_NAME, "127.0.0.1", "localhost"):
                self.send_error(502, "only %s is served here" % HOST_NAME)
                return
            name = os.path.basename(urllib.parse.unquote(url.path))
            path = os.path.join(folder, name)
            if not name or not os.path.isfile(path):
                self.send_error(404)
                return
            with open(path, "rb") as f:
                data = f.read()
            self.send_response(200)
            self.send_header("Content-Type", "application/octet-stream")
            self.send_header("Content-Length", str(len(data)))
            self.send_header("Connection", "close")
            self.end_headers()
            if send_body:
                self.wfile.write(data)

        def log_message(self, fmt, *args):
            sys.stderr.write("update_server: " + (fmt % args) + "\n")

    return Handler


def main():
    parser = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    parser.add_argument("folder")
    parser.add_argument("--port", type=int, default=8765)
    args = parser.parse_args()
    folder = os.path.abspath(args.folder)
    server = http.server.ThreadingHTTPServer(("127.0.0.1", args.port), make_handler(folder))
    print("listening on %d" % server.server_address[1], flush=True)
    try:
        server.serve_forever()
    except KeyboardInterrupt:
        pass


if __name__ == "__main__":
    main()
