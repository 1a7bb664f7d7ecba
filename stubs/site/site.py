#!/usr/bin/env python3
"""Stand-in for the maker's web site (www.pelrolio.example), which cannot be had here.

Serves on 127.0.0.1 what the program reaches (the addresses are in My.Settings / caldelix.exe.config):
  GET  /download/cdn-01-latest-version.txt  the latest-version file: "<version>" (Shift_JIS text, one line)
  GET  /download/                           where a newer version is got (a short page)
  POST /bug_report/                         a bug report (form fields version, report), appended to <reports>

Usage: python3 site.py [--port 8765] [--version 1.0.0.0] [--reports bug_reports.txt]
--port 0 takes a free port. The bound port is printed as the first line ("port N").
"""
import argparse
import datetime
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer
from urllib.parse import parse_qs

args = None


class Site(BaseHTTPRequestHandler):
    def log_message(self, *a):
        pass

    def send(self, code, body, ctype):
        self.send_response(code)
        self.send_header("Content-Type", ctype)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def do_GET(self):
        if self.path == "/download/cdn-01-latest-version.txt":
            self.send(200, (args.version + "\r\n").encode("shift_jis"), "text/plain; charset=Shift_JIS")
        elif self.path == "/download/":
            page = "<html><body><h1>シンプルな家計簿（仮）</h1><p>最新バージョン: %s</p></body></html>" % args.version
            self.send(200, page.encode("utf-8"), "text/html; charset=utf-8")
        else:
            self.send(404, b"not found", "text/plain")

    def do_POST(self):
        if self.path != "/bug_report/":
            self.send(404, b"not found", "text/plain")
            return
        data = self.rfile.read(int(self.headers.get("Content-Length", 0))).decode("utf-8")
        form = parse_qs(data, keep_blank_values=True)
        with open(args.reports, "a", encoding="utf-8") as f:
            f.write("--- %s\nversion: %s\n%s\n" % (datetime.datetime.now().isoformat(timespec="seconds"),
                                                  form.get("version", [""])[0], form.get("report", [""])[0]))
        self.send(200, b"ok", "text/plain")


if __name__ == "__main__":
    p = argparse.ArgumentParser()
    p.add_argument("--port", type=int, default=8765)
    p.add_argument("--version", default="1.0.0.0")
    p.add_argument("--reports", default="bug_reports.txt")
    args = p.parse_args()
    server = HTTPServer(("127.0.0.1", args.port), Site)
    print("port %d" % server.server_port, flush=True)
    server.serve_forever()
