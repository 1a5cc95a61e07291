# Stands in for the RFID reader that clienteZ.vb (frmEntradasSalidas) reaches over TCP at RFIDIP:7086 with 55 07 frames.
"""Usage: rfid_clientez.py [--listen HOST:PORT] [--interval S] [--rounds N] [--antenna N] [--lifetime S] TAG...

Frames, as the program's commands carry them: 55 [command] [address] [length] [data...] [crc hi] [crc lo], the CRC being
CRC-16 with polynomial 8005, register 0, no reflection, over the bytes after 55 (it checks out on every 55 frame the
code holds). 55 07 (inventory, sent on connecting) is answered 55 07 [address] 01 00 and starts reporting: each TAG in
turn, every --interval seconds, as 55 07 [address] 0F 00 [antenna] 01 and the tag's 12 bytes padded with NUL (the
layout frmEntradasSalidas.mdDatosZ reads: 7 header bytes, then the tag up to its first NUL), --rounds times through the
list (0: without end). 55 0B stops reporting (answer 55 0B [address] 01 00); any other command is answered with
status 01; a frame whose CRC fails is dropped.
"""
import argparse, select, signal, socket, sys, time


def crc16(data):
    crc = 0
    for byte in data:
        crc ^= byte << 8
        for _ in range(8):
            crc = ((crc << 1) ^ 0x8005 if crc & 0x8000 else crc << 1) & 0xFFFF
    return crc


def frame(cmd, addr, data):
    body = bytes([cmd, addr, len(data)]) + data
    return b'\x55' + body + crc16(body).to_bytes(2, 'big')


class Session:
    def __init__(self, args, conn, name):
        self.args, self.conn, self.name, self.buf, self.addr = args, conn, name, b'', None

    def log(self, text):
        print(f'{self.name}: {text}', flush=True)

    def feed(self, data):
        self.buf += data
        while True:
            self.buf = self.buf[self.buf.find(b'\x55'):] if b'\x55' in self.buf else b''
            if len(self.buf) < 4 or len(self.buf) < 6 + self.buf[3]:
                return
            f, self.buf = self.buf[:6 + self.buf[3]], self.buf[6 + self.buf[3]:]
            self.log(f'<- {f.hex().upper()}')
            if crc16(f[1:-2]) != int.from_bytes(f[-2:], 'big'):
                self.log('bad CRC, dropped')
                self.buf = f[1:] + self.buf
            elif f[1] == 0x07:
                if self.addr is None:
                    self.sent, self.due = 0, time.monotonic() + self.args.interval
                self.addr = f[2]
                self.conn.sendall(frame(0x07, f[2], b'\x00'))
            else:
                if f[1] == 0x0B:
                    self.addr = None
                self.conn.sendall(frame(f[1], f[2], b'\x00' if f[1] == 0x0B else b'\x01'))

    def tick(self, now):
        tags, rounds = self.args.tags, self.args.rounds
        if self.addr is not None and tags and now >= self.due and (not rounds or self.sent < len(tags) * rounds):
            tag = tags[self.sent % len(tags)]
            self.sent, self.due = self.sent + 1, now + self.args.interval
            self.log(f'-> tag {tag.decode("cp1252")}')
            self.conn.sendall(frame(0x07, self.addr, bytes([0, self.args.antenna, 1]) + tag.ljust(12, b'\x00')))


def main():
    p = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    p.add_argument('--listen', default='127.0.0.1:7086')
    p.add_argument('--interval', type=float, default=0.5)
    p.add_argument('--rounds', type=int, default=1)
    p.add_argument('--antenna', type=int, default=1)
    p.add_argument('--lifetime', type=float, default=3600, help='seconds before it stops by itself')
    p.add_argument('tags', nargs='*')
    args = p.parse_args()
    args.tags = [t.encode('cp1252') for t in args.tags]
    if any(len(t) > 12 for t in args.tags):
        p.error('tags of at most 12 characters')
    signal.signal(signal.SIGTERM, lambda *_: sys.exit(0))
    host, port = args.listen.rsplit(':', 1)
    listener, conns, end = socket.create_server((host, int(port))), {}, time.monotonic() + args.lifetime
    print(f'tcp: listening on {host}:{port}', flush=True)
    while time.monotonic() < end:
        for f in select.select([listener] + list(conns), [], [], 0.05)[0]:
            if f is listener:
                c, addr = listener.accept()
                conns[c] = Session(args, c, f'tcp {addr[0]}:{addr[1]}')
                conns[c].log('connected')
                continue
            try:
                data = f.recv(4096)
                conns[f].feed(data)
            except OSError:
                data = b''
            if not data:
                conns.pop(f).log('disconnected')
                f.close()
        for c, s in list(conns.items()):
            try:
                s.tick(time.monotonic())
            except OSError:
                conns.pop(c).log('disconnected')
                c.close()


if __name__ == '__main__':
    main()
