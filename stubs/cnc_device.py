#!/usr/bin/env python3
"""Stand-in for the Calleza step controller board (AVR64DB firmware, "Calleza V12.000 AVR64DB").

It serves the board's raw binary serial protocol on a device path, normally one end of a
pseudo-terminal pair made by socat, so the program's own c_USB (System.IO.Ports.SerialPort under
Mono) talks to it as to the real board:

    socat -d -d pty,raw,echo=0,link=/tmp/cnc_host pty,raw,echo=0,link=/tmp/cnc_dev &
    python3 stubs/cnc_device.py /tmp/cnc_dev

Served: identify (1), config (2, 46 bytes), clear errors (3), lock (4), remaining steps (5),
step batches (6, executed in simulated time and tracked per axis), start (7), pause/escape (8),
jog (9), feed timer (10), status frame (11, 41 bytes), input masks (12), register read/write
(13/14), handwheel (15/16/25), spindle (17), watchdog (18), I2C reset (21), spray (24),
EEPROM (26, 512 bytes with checksum), serial number (30).

Lines on stdin drive the inputs and errors; answers go to stdout:
    pos            -> "pos X Y Z" (steps)
    inp N 0|1      input N (0-15) active (0, active low) or idle (1); a masked-in active input
                   latches error bit 2 and stops motion
    err N          sets error bit N (0 reset, 1 timeout)
    spindle        -> "spindle ON PWM"
    out            -> "out" and the written port registers
"""
import os
import struct
import sys
import termios
import threading
import time
import tty

ID = b"Calleza V12.000 AVR64DB\n"
CLK = 24000000.0          # FirmwareInfo.CLK of DB64 targets
CMD_CNT = 1000            # FirmwareInfo.CMD_CNT of DB64 targets
STEP_REV, DIST_REV, FMAX = (3200.0,) * 3, (5.0,) * 3, (50.0, 50.0, 20.0)
ACC_DIST, FMIN = 2.0, 1.0


def eeprom():
    """Layout 2 as CncController.EEProm_V2 reads it: 8 inputs, 4 outputs on E2 E3 E4 E5."""
    e = bytearray([255] * 54 + [0] * 458)
    e[0] = 2
    e[1], e[2] = 0b0101_0000, 0b0000_0001   # RPM_Out, PWM_Out, MMS_Out
    e[3] = 8
    e[4], e[5] = 0, 0                        # all NPN
    e[6] = 4
    for i in range(16):
        e[7 + i] = (5 << 4 | (2 + i)) if i < 4 else 0   # port E (5), bits 2..5 (Port_2_Byte)
    e[23] = 0
    for i in range(7):
        e[24 + i], e[31 + i] = 0, 0
        e[38 + 2 * i], e[39 + 2 * i] = 0, 0
    e[52], e[53] = 671 & 255, 671 >> 8
    a = c = 0
    for b in e[:510]:
        a += b
        c += a
    e[510], e[511] = a % 256, c % 256
    return bytes(e)


class Board:
    def __init__(self):
        self.lock = threading.RLock()
        self.pos = [0, 0, 0]
        self.queue = []           # (dirbyte, n, adds)
        self.cur = None           # [item, ticks left]
        self.running = False      # program running (status bit 1)
        self.started = False
        self.feed_hz = 0.0
        self.jog = None           # (adds(xyz), hz, dirbyte)
        self.jog_ticks = 0        # whole ticks done since the last jog update
        self.jog_frac = 0.0
        self.jog_sum = [0, 0, 0]  # 1/256 steps, kept across updates like the program's sums
        self.err = 0
        self.inputs = 0xFFFF      # active low
        self.latch = 0xFFFF
        self.mask = 0xFFFFFFFF
        self.regs = {}
        self.spindle = (0, 0)
        self.rest = 0
        self.last = time.time()

    def timer_hz(self, t):
        if t == 0:
            return 0.0
        if t >= 32768:
            return CLK / (65536 + 40 - t)
        return CLK / 64 / (32768 - t)

    def sign(self, d, a):
        return -1 if d >> a & 1 else 1

    def tick(self):
        now = time.time()
        dt, self.last = now - self.last, now
        if self.err:
            self.cur, self.queue, self.running, self.jog = None, [], False, None
            return
        if self.running and self.started and self.feed_hz > 0:
            budget = dt * self.feed_hz
            while budget > 0:
                if self.cur is None:
                    if not self.queue:
                        self.running = False
                        break
                    it = self.queue.pop(0)
                    self.cur = [it, it[1] + 1]
                it, left = self.cur
                k = min(left, budget)
                budget -= k
                self.cur[1] -= k
                if self.cur[1] <= 0:
                    d, n, adds = it
                    for a in range(3):
                        self.pos[a] += (adds[a] * (n + 1) // 256) * self.sign(d, a)
                    self.cur = None
        if self.jog is not None:
            adds, hz, d = self.jog
            self.jog_frac += dt * hz
            k = int(self.jog_frac)
            self.jog_frac -= k
            self.jog_ticks += k
            for a in range(3):
                s0 = self.jog_sum[a] // 256
                self.jog_sum[a] += k * adds[a]
                self.pos[a] += (self.jog_sum[a] // 256 - s0) * self.sign(d, a)

    def input_event(self):
        active = ~self.inputs & ~self.mask & 0xFFFF
        if active:
            self.latch &= ~active & 0xFFFF
            self.err |= 4

    def status(self):
        b = bytearray(41)
        b[0] = (1 if self.jog is not None and self.jog[1] > 0 else 0) | (2 if self.running else 0)
        free = CMD_CNT - len(self.queue) - (1 if self.cur else 0)
        b[1:3] = struct.pack("<H", free)
        b[3] = self.err
        b[4:6] = struct.pack("<H", self.latch)
        b[6:8] = struct.pack("<H", self.inputs)
        b[8:10] = struct.pack("<H", 0xFFFF)
        for i in range(5):
            b[10 + 2 * i:12 + 2 * i] = struct.pack("<H", 32768)
        b[23:25] = struct.pack("<H", 1000)
        return bytes(b)


def main(path):
    fd = os.open(path, os.O_RDWR | os.O_NOCTTY)
    try:
        tty.setraw(fd)
    except termios.error:
        pass
    B = Board()
    buf = bytearray()

    def stdin_loop():
        for line in sys.stdin:
            p = line.split()
            if not p:
                continue
            with B.lock:
                B.tick()
                if p[0] == "pos":
                    print("pos %d %d %d" % tuple(B.pos), flush=True)
                elif p[0] == "inp":
                    n, v = int(p[1]), int(p[2])
                    B.inputs = (B.inputs | 1 << n) if v else (B.inputs & ~(1 << n))
                    B.input_event()
                elif p[0] == "err":
                    B.err |= 1 << int(p[1])
                elif p[0] == "spindle":
                    print("spindle %d %d" % B.spindle, flush=True)
                elif p[0] == "out":
                    print("out " + " ".join("%X=%X" % kv for kv in sorted(B.regs.items())), flush=True)

    threading.Thread(target=stdin_loop, daemon=True).start()

    def reply(data):
        os.write(fd, data)

    # total frame length by command byte; None: variable
    fixed = {0: 1, 1: 1, 2: 1, 3: 1, 4: 1, 5: 1, 7: 1, 8: 1, 9: 9, 10: 3, 11: 1, 12: 25, 13: 3,
             14: 4, 15: 1, 16: 1, 17: 5, 18: 1, 21: 2, 24: 5, 25: 1, 26: 1, 30: 1, 31: 1}
    while True:
        try:
            data = os.read(fd, 4096)
        except OSError:
            time.sleep(0.01)
            continue
        if not data:
            time.sleep(0.005)
            continue
        buf += data
        while buf:
            c = buf[0]
            if c == 6:
                if len(buf) < 2 or len(buf) < 2 + 5 * buf[1]:
                    break
                n = 2 + 5 * buf[1]
            elif c in fixed:
                n = fixed[c]
                if len(buf) < n:
                    break
            else:
                buf.pop(0)          # unknown byte: skip
                continue
            f, buf = bytes(buf[:n]), buf[n:]
            with B.lock:
                B.tick()
                handle(B, f, reply)


def handle(B, f, reply):
    c = f[0]
    if c == 0:
        B.__init__()
    elif c == 1:
        reply(ID)
    elif c == 2:
        cfg = b""
        for a in range(3):
            cfg += struct.pack("<fff", STEP_REV[a], DIST_REV[a], FMAX[a])
        reply(cfg + struct.pack("<ff", ACC_DIST, FMIN) + bytes([0, 0]))
    elif c == 3:
        B.err = 0
        B.latch = 0xFFFF
        B.input_event()
    elif c == 5:
        reply(bytes([min(255, int(B.cur[1])) if B.cur else 0]))
    elif c == 6:
        for i in range(f[1]):
            d, n, ax, ay, az = f[2 + 5 * i:7 + 5 * i]
            B.queue.append((d, n, (ax, ay, az)))
        if B.queue and B.started:
            B.running = True
    elif c == 7:
        B.started = True
        B.running = bool(B.queue)
    elif c == 8:
        B.rest = int(B.cur[1]) if B.cur else 0
        B.queue, B.running, B.started, B.jog = [], False, False, None
    elif c == 9:
        az, ay, ax, th, tl, rh, rl, d = f[1:9]
        reply(struct.pack("<H", min(65535, B.jog_ticks)))
        B.jog_ticks = 0
        hz = B.timer_hz(th << 8 | tl)
        if B.jog is None and hz > 0:
            B.jog_sum, B.jog_frac = [0, 0, 0], 0.0   # a jog from standstill starts its sums anew
        B.jog = (((ax, ay, az), hz, d) if hz > 0 else None)
    elif c == 10:
        B.feed_hz = B.timer_hz(f[1] << 8 | f[2])
    elif c == 11:
        reply(B.status())
    elif c == 12:
        B.mask = struct.unpack("<I", f[1:5])[0]
        B.input_event()
    elif c == 13:
        reply(bytes([B.regs.get(f[1] | f[2] << 8, 0)]))
    elif c == 14:
        B.regs[f[1] | f[2] << 8] = f[3]
    elif c == 16:
        reply(b"\0\0")
    elif c == 17:
        B.spindle = (f[4], f[1] | f[2] << 8)
    elif c == 26:
        reply(eeprom())
    elif c == 30:
        reply(bytes(range(0x10, 0x1A)))


if __name__ == "__main__":
    main(sys.argv[1])
