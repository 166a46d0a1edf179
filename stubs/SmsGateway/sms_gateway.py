#!/usr/bin/env python3
# Stand-in of the SMS gateway that mainForm.sendSMS calls (GET .../send_sms.php through the system proxy): not the
# gateway's code. Run it and start the client with http_proxy pointing at it; it answers send_sms.php from its own
# parameters with the gateway's resp codes (-2 wrong account or password, -8 bad mobile number, -15 message over
# 70 characters, 1 sent) and appends each sent message to received.txt in the folder given (default: beside this
# file). Its accounts are the user|password lines of sms_accounts.txt beside it.
#   /usr/bin/python3 sms_gateway.py [folder] [port]
import os
import re
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer
from urllib.parse import parse_qs, urlsplit

here = os.path.dirname(os.path.abspath(__file__))
folder = sys.argv[1] if len(sys.argv) > 1 else here
port = int(sys.argv[2]) if len(sys.argv) > 2 else 8025
with open(os.path.join(here, "sms_accounts.txt"), encoding="utf-8") as f:
    accounts = dict(line.strip().split("|", 1) for line in f if "|" in line)


class Gateway(BaseHTTPRequestHandler):
    def do_GET(self):
        url = urlsplit(self.path)
        if not url.path.endswith("/send_sms.php"):
            self.send_error(404)
            return
        q = {k: v[0] for k, v in parse_qs(url.query, keep_blank_values=True).items()}
        message = q.get("message", "")
        if accounts.get(q.get("username")) != q.get("password"):
            resp = "-2"
        elif not re.fullmatch(r"09\d{8}", q.get("mobile", "")):
            resp = "-8"
        elif len(message) > 70:
            resp = "-15"
        else:
            resp = "1"
            with open(os.path.join(folder, "received.txt"), "a", encoding="utf-8") as out:
                out.write("%s|%s\n" % (q["mobile"], message))
        body = ("resp=" + resp).encode("ascii")
        self.send_response(200)
        self.send_header("Content-Type", "text/plain")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)


print("SMS gateway listening on 127.0.0.1:%d" % port, flush=True)
HTTPServer(("127.0.0.1", port), Gateway).serve_forever()
