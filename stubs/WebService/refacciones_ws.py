# Stands in for the spare-parts web service (bajas.php, salas.php, manto.php, descargar.php) that 001's screens call over HTTP.
"""Usage: refacciones_ws.py [--listen HOST:PORT] --dir DIR --record FILE [--lifetime S]

The program reaches it as its HTTP proxy (http_proxy=http://HOST:PORT), so a request line may hold the absolute URL;
only the last part of the path counts, whatever the host. POST .../bajas.php, salas.php or manto.php with a JSON list
of records (frmbajaconfirmar, frmAsignarguiamov, frmAsignarGuiaSalida) makes a workbook of them (.xlsx: one row of
column names, one row per record) kept in DIR, and answers a line naming it; a body that is not a list of JSON objects
is answered 400 with a text holding "error" (the callers download only when the answer holds no "error").
GET .../descargar.php?download=true answers the latest workbook, or 404 with "error" when none has been made.
Each call is appended to FILE as one JSON line {time, method, url, status, body, file}.
"""
import argparse, json, os, signal, sys, threading, time, zipfile
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, urlsplit
from xml.sax.saxutils import escape

NS = 'http://schemas.openxmlformats.org/'
PARTS = {
    '[Content_Types].xml': f'<Types xmlns="{NS}package/2006/content-types"><Default Extension="rels" ContentType="application/'
    'vnd.openxmlformats-package.relationships+xml"/><Default Extension="xml" ContentType="application/xml"/><Override '
    'PartName="/xl/workbook.xml" ContentType="application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml"/>'
    '<Override PartName="/xl/worksheets/sheet1.xml" ContentType="application/vnd.openxmlformats-officedocument.'
    'spreadsheetml.worksheet+xml"/></Types>',
    '_rels/.rels': f'<Relationships xmlns="{NS}package/2006/relationships"><Relationship Id="rId1" Type="{NS}officeDocument/'
    '2006/relationships/officeDocument" Target="xl/workbook.xml"/></Relationships>',
    'xl/_rels/workbook.xml.rels': f'<Relationships xmlns="{NS}package/2006/relationships"><Relationship Id="rId1" Type="{NS}'
    'officeDocument/2006/relationships/worksheet" Target="worksheets/sheet1.xml"/></Relationships>',
    'xl/workbook.xml': f'<workbook xmlns="{NS}spreadsheetml/2006/main" xmlns:r="{NS}officeDocument/2006/relationships">'
    '<sheets><sheet name="{name}" sheetId="1" r:id="rId1"/></sheets></workbook>',
}


def column(i):
    return column(i // 26 - 1) + chr(65 + i % 26) if i >= 26 else chr(65 + i)


def workbook(path, name, records):
    names = list(dict.fromkeys(k for r in records for k in r))
    rows = [names] + [['' if r.get(k) is None else str(r.get(k)) for k in names] for r in records]
    cells = ''.join(f'<row r="{y + 1}">' + ''.join(
        f'<c r="{column(x)}{y + 1}" t="inlineStr"><is><t xml:space="preserve">{escape(v)}</t></is></c>'
        for x, v in enumerate(row)) + '</row>' for y, row in enumerate(rows))
    with zipfile.ZipFile(path, 'w', zipfile.ZIP_DEFLATED) as z:
        for part, xml in PARTS.items():
            z.writestr(part, '<?xml version="1.0" encoding="UTF-8" standalone="yes"?>' + xml.replace('{name}', name))
        z.writestr('xl/worksheets/sheet1.xml', f'<?xml version="1.0" encoding="UTF-8" standalone="yes"?><worksheet '
                   f'xmlns="{NS}spreadsheetml/2006/main"><sheetData>{cells}</sheetData></worksheet>')


class Service(BaseHTTPRequestHandler):
    lock, latest, count = threading.Lock(), None, 0

    def answer(self, status, body, kind='text/plain; charset=utf-8', extra=None, record=None):
        self.send_response(status)
        self.send_header('Content-Type', kind)
        self.send_header('Content-Length', str(len(body)))
        for k, v in (extra or {}).items():
            self.send_header(k, v)
        self.end_headers()
        self.wfile.write(body)
        entry = {'time': time.strftime('%Y-%m-%dT%H:%M:%S'), 'method': self.command, 'url': self.path, 'status': status}
        with self.lock, open(self.server.args.record, 'a', encoding='utf-8') as f:
            f.write(json.dumps({**entry, **(record or {})}, ensure_ascii=False) + '\n')

    def read_body(self):
        if self.headers.get('Transfer-Encoding', '').lower() == 'chunked':
            body = b''
            while (size := int(self.rfile.readline().split(b';')[0], 16)):
                body += self.rfile.read(size)
                self.rfile.readline()
            self.rfile.readline()
            return body
        return self.rfile.read(int(self.headers.get('Content-Length') or 0))

    def do_POST(self):
        name, raw = os.path.basename(urlsplit(self.path).path), self.read_body()
        text = raw.decode('utf-8', 'replace')
        try:
            records = json.loads(text)
            ok = isinstance(records, list) and records and all(isinstance(r, dict) for r in records)
        except ValueError:
            records, ok = text, False
        if name not in ('bajas.php', 'salas.php', 'manto.php'):
            return self.answer(404, b'error: no existe ' + name.encode(), record={'body': records})
        if not ok:
            return self.answer(400, 'error: se esperaba una lista JSON de registros'.encode(), record={'body': records})
        with self.lock:
            Service.count += 1
            path = os.path.join(self.server.args.dir, f'{Service.count:03d}-{name[:-4]}.xlsx')
            workbook(path, name[:-4], records)
            Service.latest = path
        msg = f'Archivo generado: {os.path.basename(path)} ({len(records)} registros)'
        self.answer(200, msg.encode(), record={'body': records, 'file': path})

    def do_GET(self):
        url = urlsplit(self.path)
        name, query = os.path.basename(url.path), parse_qs(url.query)
        latest = Service.latest
        if name != 'descargar.php' or query.get('download') != ['true'] or not latest:
            return self.answer(404, b'error: no hay archivo generado' if name == 'descargar.php' else b'error: no existe')
        with open(latest, 'rb') as f:
            data = f.read()
        self.answer(200, data, 'application/vnd.openxmlformats-officedocument.spreadsheetml.sheet',
                    {'Content-Disposition': f'attachment; filename="{os.path.basename(latest)}"'}, {'file': latest})

    def log_message(self, fmt, *args):
        print(f'{self.command} {self.path} {args[1] if len(args) > 1 else ""}', flush=True)


def main():
    p = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    p.add_argument('--listen', default='127.0.0.1:8088')
    p.add_argument('--dir', required=True, help='folder that keeps the workbooks made')
    p.add_argument('--record', required=True, help='file that receives one JSON line per call')
    p.add_argument('--lifetime', type=float, default=3600, help='seconds before it stops by itself')
    args = p.parse_args()
    os.makedirs(args.dir, exist_ok=True)
    signal.signal(signal.SIGTERM, lambda *_: sys.exit(0))
    host, port = args.listen.rsplit(':', 1)
    server = ThreadingHTTPServer((host, int(port)), Service)
    server.args, server.daemon_threads = args, True
    timer = threading.Timer(args.lifetime, server.shutdown)
    timer.daemon = True
    timer.start()
    print(f'http: listening on {host}:{port}', flush=True)
    server.serve_forever()


if __name__ == '__main__':
    main()
