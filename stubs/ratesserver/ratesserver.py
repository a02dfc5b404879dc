#!/usr/bin/env python3
"""Stand-in for the ECB's rates web server (www.ecb.int/stats/eurofxref/), which can't be reached
here: a loopback HTTP server that serves eurofxref-hist.xml (the gesmes envelope with Cube
time/currency/rate elements, newest day first) and eurofxref-hist.zip (holding eurofxref-hist.csv)
from the rates file beside it, eurofxref-hist.csv in the ECB's own CSV format (its '#' lines, which
say what the file is, are left out of what is served). The rates in it are ECB euro reference rates
(the last fixing of each year 2018-2024 and of 2010) for every currency 024's lists offer, N/A where
the ECB quoted none that day; a day's XML block lists only the currencies quoted that day.
Usage: python3 ratesserver.py [port]   (default 8024; serves http://127.0.0.1:<port>/)"""
import csv, http.server, io, os, sys, zipfile

HERE = os.path.dirname(os.path.abspath(__file__))
CSV = os.path.join(HERE, 'eurofxref-hist.csv')


def lines():
    with open(CSV, newline='') as f:
        return [l for l in f if not l.startswith('#')]


def xml():
    rows = list(csv.reader(lines()))
    head, out = rows[0], ['<?xml version="1.0" encoding="UTF-8"?>',
                          '<gesmes:Envelope xmlns:gesmes="http://www.gesmes.org/xml/2002-08-01" '
                          'xmlns="http://www.ecb.int/vocabulary/2002-08-01/eurofxref">',
                          '\t<gesmes:subject>Reference rates</gesmes:subject>',
                          '\t<gesmes:Sender>', '\t\t<gesmes:name>European Central Bank</gesmes:name>',
                          '\t</gesmes:Sender>', '\t<Cube>']
    for r in rows[1:]:
        out.append('\t\t<Cube time="%s">' % r[0])
        out += ['\t\t\t<Cube currency="%s" rate="%s"/>' % (c, v)
                for c, v in zip(head[1:], r[1:]) if c and v not in ('', 'N/A')]
        out.append('\t\t</Cube>')
    return ('\n'.join(out + ['\t</Cube>', '</gesmes:Envelope>']) + '\n').encode('utf-8')


def zipped():
    buf = io.BytesIO()
    with zipfile.ZipFile(buf, 'w', zipfile.ZIP_DEFLATED) as z:
        z.writestr('eurofxref-hist.csv', ''.join(lines()))
    return buf.getvalue()


class Handler(http.server.BaseHTTPRequestHandler):
    def do_GET(self):
        name = self.path.split('?')[0].rsplit('/', 1)[-1]
        files = {'eurofxref-hist.xml': (xml, 'text/xml'), 'eurofxref-hist.zip': (zipped, 'application/zip')}
        if name not in files:
            self.send_error(404)
            return
        body = files[name][0]()
        self.send_response(200)
        self.send_header('Content-Type', files[name][1])
        self.send_header('Content-Length', str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def log_message(self, *args):
        pass


if __name__ == '__main__':
    port = int(sys.argv[1]) if len(sys.argv) > 1 else 8024
    http.server.HTTPServer(('127.0.0.1', port), Handler).serve_forever()
