#!/usr/bin/env python3
"""Stand-in for the servers 校对小助手 and its updater talk to (no such servers can be reached here).

The programs reach it through http_proxy, so a request arrives as "GET http://host/path".
Usage: server.py PORT FOLDER. It answers from what it is sent and from the files in FOLDER:
  GET  /download/NAME     the file NAME in FOLDER (ckppver.rar: the newest version; ckpp.rar: the new program)
  POST /jdzsgetcer.asp    the licence check: always refuses
  POST /tjyhxx.asp        registration: records the fields, answers OK!
  POST /addnewwords.asp   words sent for review: records them, answers OK!
  POST /getnewwords.asp   the words sent for review so far, as 错误;正确;例外 records joined by </br>
Every request is recorded as one JSON line in FOLDER/requests.log.
"""
import json, os, sys
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, urlsplit

FOLDER = sys.argv[2]
LOG = os.path.join(FOLDER, 'requests.log')


def recorded(path):
    if not os.path.exists(LOG):
        return []
    with open(LOG, encoding='utf-8') as f:
        return [r for r in map(json.loads, f) if r['path'] == path]


class Handler(BaseHTTPRequestHandler):
    def log_message(self, *args):
        pass

    def answer(self, status, body):
        self.send_response(status)
        self.send_header('Content-Length', str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def record(self, fields):
        path = urlsplit(self.path).path
        with open(LOG, 'a', encoding='utf-8') as f:
            f.write(json.dumps({'method': self.command, 'host': self.headers.get('Host'), 'path': path,
                                'fields': fields}, ensure_ascii=False) + '\n')
        return path

    def do_GET(self):
        path = self.record({})
        name = os.path.join(FOLDER, os.path.basename(path))
        if path.startswith('/download/') and os.path.isfile(name):
            with open(name, 'rb') as f:
                return self.answer(200, f.read())
        self.answer(404, b'Not Found')

    def do_POST(self):
        data = self.rfile.read(int(self.headers.get('Content-Length', 0))).decode('utf-8')
        fields = {k: v[0] for k, v in parse_qs(data, keep_blank_values=True).items()}
        path = self.record(fields)
        if path == '/jdzsgetcer.asp':
            self.answer(200, b'NO')
        elif path in ('/tjyhxx.asp', '/addnewwords.asp'):
            self.answer(200, 'OK!'.encode())
        elif path == '/getnewwords.asp':
            words = ''.join(r['fields'].get('words', '') for r in recorded('/addnewwords.asp'))
            self.answer(200, words.encode('utf-8'))
        else:
            self.answer(404, b'Not Found')


if __name__ == '__main__':
    ThreadingHTTPServer(('127.0.0.1', int(sys.argv[1])), Handler).serve_forever()
