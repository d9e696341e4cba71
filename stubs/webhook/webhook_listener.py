#!/usr/bin/env python3
"""Stand-in for the receiver of the scanner-control program's webhook (Options > Webhook URL).

A loopback HTTP listener that records each POST: it answers 200 and appends the request body,
one line each, to the file given by --log (and prints it). Not a part of the program.

    python3 stubs/webhook/webhook_listener.py --port 8088 --log /tmp/webhook.log
Then set the program's webhook URL to http://127.0.0.1:8088/hook
"""
import argparse
import json
from http.server import BaseHTTPRequestHandler, HTTPServer


def main():
    parser = argparse.ArgumentParser()
    parser.add_argument("--address", default="127.0.0.1")
    parser.add_argument("--port", type=int, default=8088)
    parser.add_argument("--log", default="webhook.log")
    args = parser.parse_args()

    class Handler(BaseHTTPRequestHandler):
        def do_POST(self):
            body = self.rfile.read(int(self.headers.get("Content-Length", 0))).decode("utf-8")
            line = json.dumps({"path": self.path, "content_type": self.headers.get("Content-Type"),
                               "body": json.loads(body) if body.strip().startswith("{") else body})
            with open(args.log, "a", encoding="utf-8") as log:
                log.write(line + "\n")
            print(line, flush=True)
            self.send_response(200)
            self.send_header("Content-Length", "0")
            self.end_headers()

    HTTPServer((args.address, args.port), Handler).serve_forever()


if __name__ == "__main__":
    main()
