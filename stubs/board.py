#!/usr/bin/env python3
"""Stand-in for the Garsatra board (FluidNC firmware on a USB serial port).

Opens a pseudo-terminal, links it under a name that Mono lists as a serial port and answers the
commands the program sends, as its code expects them: echo on TAB and off on Ctrl-L,
$config/filename, $LocalFS/List, $Localfs/Delete=, $cd, $bye, $T, $X, $H, $A, and XModem-1K
both ways ($Xmodem/Receive= and $Xmodem/Send=). A folder stands for the board's flash file system.
Every command it gets is logged on stdout. Standard library only.

    python3 stubs/board.py --dir FOLDER [--link /dev/ttyUSB0] [--config config.yaml] [--alarm]
"""
import argparse, os, select, sys, time, tty

STX, EOT, ACK, NAK = 2, 4, 6, 21


def crc16(data):
    crc = 0
    for b in data:
        crc ^= b << 8
        for _ in range(8):
            crc = ((crc << 1) ^ 0x1021 if crc & 0x8000 else crc << 1) & 0xFFFF
    return crc


class Board:
    def __init__(self, fd, folder, config, alarm):
        self.fd, self.folder, self.config = fd, folder, config
        self.alarm, self.echo, self.pending = alarm, False, bytearray()

    def log(self, text):
        print(text, flush=True)

    def send(self, data):
        os.write(self.fd, data.encode() if isinstance(data, str) else data)

    def read(self, count, timeout):
        """Up to count bytes, waiting at most timeout seconds for the first and then the rest."""
        end = time.time() + timeout
        while len(self.pending) < count and time.time() < end:
            if select.select([self.fd], [], [], max(0, end - time.time()))[0]:
                self.pending += os.read(self.fd, 4096)
        data, self.pending = bytes(self.pending[:count]), self.pending[count:]
        return data

    def path(self, name):
        return os.path.join(self.folder, os.path.basename(name))

    def run(self):
        line = bytearray()
        while True:
            b = self.read(1, 3600)
            if not b:
                continue
            c = b[0]
            if c == 9:
                self.echo = True
            elif c == 12:
                self.echo = False
            elif c in (10, 13):
                if line:
                    self.command(line.decode('latin-1'))
                line = bytearray()
            else:
                line.append(c)

    def command(self, cmd):
        self.log('> ' + cmd)
        if self.echo:
            self.send(cmd + '\n')
        low = cmd.lower()
        name = cmd.split('=', 1)[1] if '=' in cmd else ''
        reply = ''
        if low == '$config/filename':
            reply = '$Config/Filename=%s\r\n' % self.config
        elif low.startswith('$config/filename='):
            self.config = name
        elif low == '$localfs/list':
            reply = ''.join('[FILE: %s|SIZE:%d]\r\n' % (f, os.path.getsize(self.path(f)))
                            for f in sorted(os.listdir(self.folder)) if os.path.isfile(self.path(f)))
        elif low.startswith('$localfs/delete='):
            if not os.path.isfile(self.path(name)):
                return self.send('error:60\r\n')
            os.remove(self.path(name))
        elif low == '$cd':
            with open(self.path(self.config), 'rb') as f:
                reply = f.read().decode('utf-8').replace('\r\n', '\n').replace('\n', '\r\n')
        elif low == '$bye':
            self.echo = False  # the restarted board starts with echo off
        elif low == '$t':
            reply = 'State 1 (Alarm)\r\n' if self.alarm else 'State 0 (Idle)\r\n'
        elif low in ('$x', '$h'):
            self.alarm = False
            reply = '[MSG:Caution: Unlocked]\r\n' if low == '$x' else ''
        elif low == '$a':
            reply = '[MSG:INFO: Alarm 1: Unhomed]\r\n' if self.alarm else '[MSG:INFO: No alarm]\r\n'
        elif low.startswith('$xmodem/receive='):
            reply = self.receive(name)
        elif low.startswith('$xmodem/send='):
            reply = self.transmit(name)
        else:
            return self.send('error:3\r\n')
        self.send(reply + 'ok\r\n')

    def receive(self, name):
        """XModem-1K receiver: asks with "C" every second until the first block comes."""
        data, expected = bytearray(), 1
        for _ in range(10):
            self.send(b'C')
            first = self.read(1, 1)
            if first:
                break
        while first:
            if first[0] == EOT:
                self.send(bytes([ACK]))
                with open(self.path(name), 'wb') as f:
                    f.write(bytes(data).rstrip(b'\x1a'))
                time.sleep(0.5)  # writing the flash takes a while
                self.log('  received %s, %d bytes' % (name, len(data.rstrip(b'\x1a'))))
                return '[MSG:INFO: Received %s]\r\n' % name
            block = first + self.read(1028, 2)
            n, payload, crc = block[1:2], block[3:1027], block[1027:1029]
            if first[0] == STX and len(block) == 1029 and block[1] == 255 - block[2] and \
                    crc16(payload) == int.from_bytes(crc, 'big') and n[0] in (expected & 255, (expected - 1) & 255):
                if n[0] == expected & 255:
                    data += payload
                    expected += 1
                self.send(bytes([ACK]))
            else:
                self.pending.clear()
                self.send(bytes([NAK]))
            first = self.read(1, 10)
        return '[MSG:ERR: Receive %s failed]\r\n' % name

    def transmit(self, name):
        """XModem-1K sender: waits for "C", resends a block that got no ACK within a second."""
        if not os.path.isfile(self.path(name)):
            return '[MSG:ERR: %s not found, send failed]\r\n' % name
        with open(self.path(name), 'rb') as f:
            data = f.read()
        blocks = [data[i:i + 1024].ljust(1024, b'\x1a') for i in range(0, len(data), 1024)]
        if self.read(1, 10) != b'C':
            return '[MSG:ERR: Send %s failed]\r\n' % name
        packets = [bytes([STX, n & 255, 255 - (n & 255)]) + b + crc16(b).to_bytes(2, 'big')
                   for n, b in enumerate(blocks, 1)] + [bytes([EOT])]
        for packet in packets:
            for _ in range(10):
                self.send(packet)
                answer = self.read(1, 1)
                if answer == bytes([ACK]):
                    break
            else:
                return '[MSG:ERR: Send %s failed]\r\n' % name
        self.log('  sent %s, %d bytes' % (name, len(data)))
        return '[MSG:INFO: Sent %s]\r\n' % name


def main():
    p = argparse.ArgumentParser(description='Garsatra board stand-in on a pseudo-terminal')
    p.add_argument('--dir', required=True, help='folder that stands for the flash file system')
    p.add_argument('--link', default='/dev/ttyUSB0', help='name under which the pty is linked')
    p.add_argument('--config', default='config.yaml', help='active configuration file name')
    p.add_argument('--alarm', action='store_true', help='start in Alarm state')
    a = p.parse_args()
    master, slave = os.openpty()
    tty.setraw(slave)  # kept open, so the pty outlives the program closing the port
    if os.path.lexists(a.link):
        os.remove(a.link)
    os.symlink(os.ttyname(slave), a.link)
    print('board on %s -> %s, folder %s' % (a.link, os.ttyname(slave), a.dir), flush=True)
    try:
        Board(master, a.dir, a.config, a.alarm).run()
    finally:
        os.remove(a.link)


if __name__ == '__main__':
    main()
