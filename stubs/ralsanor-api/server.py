#!/usr/bin/env python3
"""Stand-in for the web API that the hardware-test program (001_RALSANOR/src/RALSANOR) signs in
against and loads its status lists from. Standard library only.

  POST .../Login/userlogin/      {"UserName", "Password", "appid"}
      -> LoginResponse JSON: {"Status": 1, "Message", "Data": [user data]} when the user name and
         password match users.json, else {"Status": 0, "Message", "Data": null}
  POST .../CallEntry/filalmstr/  {"frmnm", "frmtyp", "status", "sbtyp", "BrId", "Compid", ...}
      -> {"Data": [{"srno", "name"}]}: frmtyp "stma" gives the statuses of statuses.json,
         "sbma" the sub-statuses whose "status" is the srno sent in "status"

Usage: python3 server.py [--port N] [--data DIR]    (port 0 picks a free one)
It prints "listening on http://127.0.0.1:PORT/" once it is ready.
"""
import argparse
import hashlib
import json
import os
import sys
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer

LOGIN_PATH = "/login/userlogin/"
STATUS_PATH = "/callentry/filalmstr/"


def load(data_dir, name):
    with open(os.path.join(data_dir, name), encoding="utf-8") as f:
        return json.load(f)


def sign_in(data_dir, request):
    name = str(request.get("UserName") or "")
    digest = hashlib.sha256(str(request.get("Password") or "").encode("utf-8")).hexdigest()
    for user in load(data_dir, "users.json")["users"]:
        if user["UserName"].lower() == name.lower() and user["PasswordSha256"] == digest:
            data = {k: v for k, v in user.items() if k != "PasswordSha256"}
            return {"Status": 1, "Message": "Login successful.", "Data": [data]}
    return {"Status": 0, "Message": "Invalid user name or password.", "Data": None}


def statuses(data_dir, request):
    table = load(data_dir, "statuses.json")
    if request.get("frmtyp") == "sbma":
        wanted = str(request.get("status") or "")
        rows = [r for r in table["sbma"] if str(r["status"]) == wanted]
    else:
        rows = table["stma"]
    return {"Data": [{"srno": str(r["srno"]), "name": r["name"]} for r in rows]}


class Handler(BaseHTTPRequestHandler):
    data_dir = os.path.dirname(os.path.abspath(__file__))

    def do_POST(self):
        length = int(self.headers.get("Content-Length") or 0)
        try:
            request = json.loads(self.rfile.read(length) or b"{}")
        except ValueError:
            return self.reply(400, {"Status": 0, "Message": "The request is not JSON.", "Data": None})
        path = self.path.lower()
        if path.endswith(LOGIN_PATH):
            return self.reply(200, sign_in(self.data_dir, request))
        if path.endswith(STATUS_PATH):
            return self.reply(200, statuses(self.data_dir, request))
        self.reply(404, {"Status": 0, "Message": "No such call: " + self.path, "Data": None})

    def reply(self, code, body):
        data = json.dumps(body).encode("utf-8")
        self.send_response(code)
        self.send_header("Content-Type", "application/json; charset=utf-8")
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)


def main():
    parser = argparse.ArgumentParser()
    parser.add_argument("--port", type=int, default=8085)
    parser.add_argument("--data", default=Handler.data_dir)
    args = parser.parse_args()
    Handler.data_dir = args.data
    server = ThreadingHTTPServer(("127.0.0.1", args.port), Handler)
    print("listening on http://127.0.0.1:%d/" % server.server_address[1], flush=True)
    try:
        server.serve_forever()
    except KeyboardInterrupt:
        pass


if __name__ == "__main__":
    sys.exit(main())
