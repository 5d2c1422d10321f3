#!/usr/bin/env python3
"""Stand-in for the activation server, a licence server that can't be had here: it answers
every request with NOTFOUND, so no activation key ever passes it."""
import argparse, http.server

arg = argparse.ArgumentParser()
arg.add_argument('--port', type=int, default=8781)


class Refuse(http.server.BaseHTTPRequestHandler):
    def do_POST(self):
        self.rfile.read(int(self.headers.get('Content-Length', 0)))
        self.send_response(200)
        self.send_header('Content-Type', 'text/plain')
        self.send_header('Content-Length', '8')
        self.end_headers()
        self.wfile.write(b'NOTFOUND')

    do_GET = do_POST


http.server.ThreadingHTTPServer(('127.0.0.1', arg.parse_args().port), Refuse).serve_forever()
