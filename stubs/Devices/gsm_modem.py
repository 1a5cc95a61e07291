# Stands in for the GSM modem on a serial port that frmEjemplo and frmEntradasSalidas send SMS through (AT commands).
"""Usage: gsm_modem.py --pty LINK --record FILE [--lifetime S]

Makes a serial pty, links its slave at LINK (give that path to the program's COM2 setting) and answers the AT commands
as a modem does: lines end with CR; AT, ATE0/ATE1 (echo, on at start), AT+CMGF=0|1, AT+CMGF? set and tell the message
format; AT+CMGS="number" in text mode answers the "> " prompt and takes the text up to Ctrl+Z (Esc cancels), then
answers +CMGS: <reference> and OK; anything else starting with AT is ERROR, other lines are ignored. Each message sent
is appended to FILE as one JSON line {"ref", "number", "text", "time"}.
"""
import argparse, json, os, re, select, signal, sys, termios, time, tty


class Modem:
    def __init__(self, write, record):
        self.write, self.record = write, record
        self.buf, self.echo, self.text_mode, self.number, self.ref = b'', True, False, None, 0

    def feed(self, data):
        self.buf += data
        while True:
            if self.number is not None:
                end = min((i for i in (self.buf.find(b'\x1a'), self.buf.find(b'\x1b')) if i >= 0), default=-1)
                if end < 0:
                    return
                text, sent, self.buf = self.buf[:end].decode('cp1252', 'replace'), self.buf[end] == 0x1a, self.buf[end + 1:]
                if sent:
                    self.ref += 1
                    with open(self.record, 'a', encoding='utf-8') as f:
                        f.write(json.dumps({'ref': self.ref, 'number': self.number, 'text': text,
                                            'time': time.strftime('%Y-%m-%dT%H:%M:%S')}, ensure_ascii=False) + '\n')
                    print(f'sms {self.ref} to {self.number}: {text!r}', flush=True)
                    self.write(f'\r\n+CMGS: {self.ref}\r\n\r\nOK\r\n'.encode())
                self.number = None
                continue
            end = self.buf.find(b'\r')
            if end < 0:
                return
            line, self.buf = self.buf[:end].decode('cp1252', 'replace').strip('\n '), self.buf[end + 1:]
            if self.echo:
                self.write(line.encode('cp1252', 'replace') + b'\r')
            self.command(line)

    def command(self, line):
        cmd = line.upper()
        if not cmd.startswith('AT'):
            return
        print(f'<- {line}', flush=True)
        sms = re.fullmatch(r'AT\+CMGS="?([^"]*)"?', line, re.I)
        if cmd in ('AT', 'ATE0', 'ATE1', 'AT+CMGF=0', 'AT+CMGF=1'):
            self.echo = self.echo if not cmd.startswith('ATE') else cmd == 'ATE1'
            self.text_mode = self.text_mode if not cmd.startswith('AT+CMGF') else cmd.endswith('1')
            self.write(b'\r\nOK\r\n')
        elif cmd == 'AT+CMGF?':
            self.write(f'\r\n+CMGF: {int(self.text_mode)}\r\n\r\nOK\r\n'.encode())
        elif sms and self.text_mode:
            self.number = sms.group(1)
            self.write(b'\r\n> ')
        else:
            self.write(b'\r\nERROR\r\n')


def main():
    p = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    p.add_argument('--pty', required=True, help='create a serial pty and link its slave at this path')
    p.add_argument('--record', required=True, help='file that receives one JSON line per SMS')
    p.add_argument('--lifetime', type=float, default=3600, help='seconds before it stops by itself')
    args = p.parse_args()
    signal.signal(signal.SIGTERM, lambda *_: sys.exit(0))
    master, slave = os.openpty()
    path = os.ttyname(slave)
    tty.setraw(slave)
    os.close(slave)
    if os.path.lexists(args.pty):
        os.unlink(args.pty)
    os.symlink(path, args.pty)
    print(f'serial: {path} linked at {args.pty}', flush=True)
    modem, closed, end = Modem(lambda b: os.write(master, b), args.record), True, time.monotonic() + args.lifetime
    try:
        while time.monotonic() < end:
            if not select.select([master], [], [], 0.1)[0]:
                continue
            try:
                data = os.read(master, 4096)
                closed = False
                modem.feed(data)
            except OSError:  # EIO: no one holds the slave open; what it was sent last goes nowhere
                if not closed:
                    print('port closed', flush=True)
                    termios.tcflush(master, termios.TCIOFLUSH)
                    modem.buf, modem.number = b'', None
                closed = True
                time.sleep(0.1)
    finally:
        if os.path.islink(args.pty):
            os.unlink(args.pty)


if __name__ == '__main__':
    main()
