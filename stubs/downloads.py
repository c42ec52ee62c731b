#!/usr/bin/env python3
"""Stand-in for the download server of http://downloads.example/, which can't be had here.

Serves the files of the folder named on the command line, at the paths of the addresses asked
for: http://downloads.example/Needle/Needle.exe is FOLDER/Needle/Needle.exe. Needle and Upd8
reach it as a proxy (http_proxy=http://127.0.0.1:PORT), so their addresses stay as they are.

    python3 stubs/downloads.py FOLDER [PORT]    (PORT defaults to 8088)
"""
import functools
import http.server
import sys
import urllib.parse


class Handler(http.server.SimpleHTTPRequestHandler):
    def translate_path(self, path):
        # A proxy request names the whole address: keep its path alone.
        return super().translate_path(urllib.parse.urlsplit(path).path)


folder = sys.argv[1]
port = int(sys.argv[2]) if len(sys.argv) > 2 else 8088
http.server.ThreadingHTTPServer(("127.0.0.1", port), functools.partial(Handler, directory=folder)).serve_forever()
