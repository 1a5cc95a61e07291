# Stands in for the framed RFID reader that Tortebex3000.vb, frmEjemplo and frmNuevoResguardo talk to (TCP or serial pty).
"""Usage: rfid_tortebex.py [--tcp HOST:PORT] [--pty LINK] [--interval S] [--rounds N] [--antenna N]
                        [--firmware TEXT] [--lifetime S] TAG...

Frames, as Tortebex3000.vb builds and parses them: [length][code][code][data...][crc][crc], the length counting every
byte. A command ends with the program's CRC_16 of what precedes it (register FFFF, polynomial 1021, most significant bit
first, result inverted); the program takes a reply only when CRC_16 over the whole reply is FFFF, so a reply ends with
the register itself. Commands: 00 alone stops reading (answer FF); 05 00 00 asks the firmware (answer 17 00 00, 16
characters of --firmware, 2 serial bytes); 05 20 00 (single tag) and 07 20 1E 00 00 (multi tag) start reading: until
stopped, each TAG is reported in turn every --interval seconds as 16 20 00 (or 16 20 1E) FF 01, the tag's 12 bytes
padded with NUL, 00 00, the antenna, CRC; --rounds times through the list (0: without end), a new start after a stop
begins again. #QA# and #WC# switch the relay on and off (no answer). Other frames, or a bad CRC, are answered 00.
The pty's slave is printed and linked at LINK: give that path to the program's RFIDPort setting.
"""
import argparse, os, select, signal, socket, sys, termios, time, tty


def register(data):
    crc = 0xFFFF
    for byte in data:
        crc ^= byte << 8
        for _ in range(8):
            crc = ((crc << 1) ^ 0x1021 if crc & 0x8000 else crc << 1) & 0xFFFF
    return crc


def reply(code, data):
    body = bytes([len(data) + 5]) + code + data
    return body + register(body).to_bytes(2, 'big')


class Session:
    def __init__(self, args, name, send):
        self.args, self.name, self.send, self.buf, self.code = args, name, send, b'', None

    def log(self, text):
        print(f'{self.name}: {text}', flush=True)

    def feed(self, data):
        self.buf += data
        while self.buf:
            if self.buf[0] == 0:
                self.buf, self.code = self.buf[1:], None
                self.log('stop')
                self.send(b'\xff')
            elif self.buf[0] == ord('#'):
                if len(self.buf) < 4:
                    return
                cmd, self.buf = self.buf[:4], self.buf[4:]
                self.log({b'#QA#': 'relay on', b'#WC#': 'relay off'}.get(cmd, f'unknown {cmd!r}'))
            else:
                if len(self.buf) < self.buf[0]:
                    return
                frame, self.buf = self.buf[:self.buf[0]], self.buf[self.buf[0]:]
                self.command(frame)

    def command(self, frame):
        self.log(f'<- {frame.hex().upper()}')
        body, code = frame[:-2], frame[1:3]
        if len(frame) < 5 or register(body) ^ 0xFFFF != int.from_bytes(frame[-2:], 'big'):
            self.send(b'\x00')
        elif code == b'\x00\x00':
            self.send(reply(code, self.args.firmware.encode('cp1252')[:16].ljust(16) + b'\x00\x01'))
        elif code in (b'\x20\x00', b'\x20\x1e'):
            if self.code is None:
                self.sent, self.due = 0, time.monotonic() + self.args.interval
            self.code = code
        else:
            self.send(b'\x00')

    def tick(self, now):
        tags = self.args.tags
        if self.code and tags and now >= self.due and (not self.args.rounds or self.sent < len(tags) * self.args.rounds):
            tag = tags[self.sent % len(tags)]
            self.sent, self.due = self.sent + 1, now + self.args.interval
            self.log(f'-> tag {tag.decode("cp1252")}')
            self.send(reply(self.code, b'\xff\x01' + tag.ljust(12, b'\x00') + b'\x00\x00' + bytes([self.args.antenna])))


def main():
    p = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    p.add_argument('--tcp', help='HOST:PORT to listen on, e.g. 127.0.0.1:10001')
    p.add_argument('--pty', help='create a serial pty and link its slave at this path')
    p.add_argument('--interval', type=float, default=0.5)
    p.add_argument('--rounds', type=int, default=1)
    p.add_argument('--antenna', type=int, default=1)
    p.add_argument('--firmware', default='STAND-IN READER')
    p.add_argument('--lifetime', type=float, default=3600, help='seconds before it stops by itself')
    p.add_argument('tags', nargs='*')
    args = p.parse_args()
    args.tags = [t.encode('cp1252') for t in args.tags]
    if any(len(t) > 12 for t in args.tags) or not (args.tcp or args.pty):
        p.error('give --tcp and/or --pty, and tags of at most 12 characters')
    signal.signal(signal.SIGTERM, lambda *_: sys.exit(0))
    end, listener, conns, master, link = time.monotonic() + args.lifetime, None, {}, None, args.pty
    if args.tcp:
        host, port = args.tcp.rsplit(':', 1)
        listener = socket.create_server((host, int(port)))
        print(f'tcp: listening on {host}:{port}', flush=True)
    if link:
        master, slave = os.openpty()
        path = os.ttyname(slave)
        tty.setraw(slave)
        os.close(slave)
        if os.path.lexists(link):
            os.unlink(link)
        os.symlink(path, link)
        print(f'serial: {path} linked at {link}', flush=True)
        serial = Session(args, 'serial', lambda b: os.write(master, b))
        closed, retry = True, 0
    try:
        while time.monotonic() < end:
            now = time.monotonic()
            watch = ([listener] if listener else []) + list(conns)
            if master is not None and (not closed or now >= retry):
                watch.append(master)
            for f in select.select(watch, [], [], 0.05)[0]:
                if f is listener:
                    c, addr = listener.accept()
                    conns[c] = Session(args, f'tcp {addr[0]}:{addr[1]}', c.sendall)
                    conns[c].log('connected')
                elif f is master:
                    try:
                        data = os.read(master, 4096)
                        closed = False
                        serial.feed(data)
                    except OSError:  # EIO: no one holds the slave open
                        if not closed:
                            serial.log('port closed')
                            termios.tcflush(master, termios.TCIOFLUSH)
                        closed, retry, serial.buf, serial.code = True, now + 0.1, b'', None
                else:
                    try:
                        data = f.recv(4096)
                    except OSError:
                        data = b''
                    try:
                        conns[f].feed(data)
                    except OSError:
                        data = b''
                    if not data:
                        conns.pop(f).log('disconnected')
                        f.close()
            for s in list(conns.values()) + ([serial] if master is not None and not closed else []):
                try:
                    s.tick(time.monotonic())
                except OSError:
                    pass
    finally:
        if link and os.path.islink(link):
            os.unlink(link)


if __name__ == '__main__':
    main()
