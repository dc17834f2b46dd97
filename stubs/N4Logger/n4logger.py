#!/usr/bin/env python3
"""Stand-in for an N4 (Newlog4) logger device, for running DrameNex without hardware.

It plays a Newlog4 MkIII logger seen through the local port of an EM/IP cellular module (or the
logger alone with --no-em), on one end of a serial line, and answers DrameNex's N4 packets
(Logger_N4_Protocol.vb) from the tables it keeps: it is not a model of the real firmware, only a
plain device that behaves consistently. Standard library only.

Start:
  socat pty,raw,echo=0,link=/tmp/dn-pc pty,raw,echo=0,link=/tmp/dn-dev &
  python3 stubs/N4Logger/n4logger.py /tmp/dn-dev [--state FILE] [--no-em] [--standby]
                                     [--version 4.98] [--unit-id 1234] [--clock-offset S] [-v]
and set DrameNex's comm port (Comms\\CommPort) to /tmp/dn-pc.

Framing (both ways): [ID hi][ID lo][cmd][addr hi][addr lo][count][data...][CRC lo][CRC hi], the CRC
being CRC_8408_Array (CRC-16, reflected poly 0x8408, init 0xFFFF, no xorout) over all bytes before
it. PC -> device: 'R' read (count, one 0 byte), 'W' write (count data bytes; a 1-byte write to
address 0 selects the table), 'G' modem pass-through (1 flag byte). Device -> PC: 'W' with the data
read, or 'S' with one N4_Error status byte. A write of 8 to logger memory (table 64) 0x5E resets
the logger and gets no answer. C4 packets and the wake-up bytes fail the CRC and are ignored.

Tables: 0 MRT; 1 outlet, 2 inlet, 8 temperature (8-bit rotating), 3 count (16-bit); 4 digital
alarms; 5 weekly digital outputs; 6 scratchpad; 7 pressure control; 15 EM settings; 16 EM log;
64 logger memory; 65/66 external RAM; 67 non-volatile memory; 82 EM identity; 83 EM firmware.
The clocks run with real time; while logging, records are added at each channel's rate from
waveforms of the logger clock (so a read returns the same data every time), and alarms latch.
"""
import argparse, base64, hashlib, json, math, os, select, sys, termios, time, tty

UNITS = {'bar': 0, 'degC': 8, 'cum': 20}
# channel index (N4_ChannelDataTables order) -> table, strategy, unit, range, rate (0.1 s), capacity
CHANNELS = {0: (1, 2, 'bar', 10.0, 600, 2000), 1: (2, 2, 'bar', 16.0, 600, 2000),
            2: (8, 2, 'degC', 50.0, 900, 2000), 5: (3, 10, 'cum', 0.01 * 32766, 9000, 2000)}
NV_TABLENUM = {0: 2, 1: 1, 2: 9, 5: 7}       # channel -> NV byte holding its table number
ALARM_T, OUTPUTS_T, SCRATCH_T, PRESCON_T = 4, 5, 6, 7
WRITABLE = {  # strategy -> (start, end, kind): w writable, c clear-only bits, d only with no data,
    0: [(4, 6, 'w'), (17, 19, 'w'), (19, 20, 'c'), (20, 22, 'w'), (22, 23, 'x'), (23, 59, 'w'),
        (59, 66, 'x'), (66, 68, 'w')],          # x special (control, clock), i needs unlock
    'data': [(4, 10, 'd'), (12, 14, 'w'), (18, 19, 'd'), (19, 20, 'c'), (20, 22, 'w')],
    25: [(17, 18, 'w'), (19, 20, 'c'), (20, 23, 'w')], 17: [(4, 1 << 16, 'w')],
    33: [(4, 1 << 16, 'w')], 65: [(4, 19, 'w'), (19, 20, 'c'), (20, 22, 'w'), (34, 1 << 16, 'w')],
    80: [(16, 19, 'w'), (19, 20, 'c'), (20, 26, 'w'), (42, 67, 'w'), (67, 68, 'x'), (68, 1 << 16, 'w')],
    82: [(4, 1 << 16, 'i')], 83: [(5, 1 << 16, 'w')],
    'T64': [(0, 0x20, 'w'), (0x2A, 1 << 16, 'w')],
    'T65': [(0, 1 << 16, 'w')], 'T66': [(0, 1 << 16, 'w')], 'T67': [(1, 0x400, 'w')]}
OK, ADDR_ERR, LEN_ERR, READ_ONLY, OUT_OF_RANGE, NO_TABLE, MUST_CLEAR, ILLEGAL_WRITE = 0, 2, 3, 4, 5, 6, 8, 9
FW_INVALID, FW_UPDATING = 130, 131
FW_DATA = 23                                   # EM firmware table: status 4, length 5-6, MD5 7-22


def crc8408(buf):
    crc = 0xFFFF
    for b in buf:
        crc ^= b
        for _ in range(8):
            crc = (crc >> 1) ^ 0x8408 if crc & 1 else crc >> 1
    return crc


def float3(value):
    """N4_SingleTo3ByteFloat: 16-bit mantissa and a base-2 exponent byte."""
    if value == 0:
        return bytes([0, 0, 0xFF])
    neg, value, exp = value < 0, abs(value), 0
    if value < 0.5:
        exp = 0x80
        while value < 0.5:
            value, exp = value * 2, exp + 1
    else:
        while value >= 1:
            value, exp = value / 2, exp + 1
    frac = int(value * 65536) - 32768 | (0x8000 if neg else 0)
    return bytes([frac >> 8, frac & 0xFF, exp])


def clock_bytes(ts, n=7):
    """sec, min, hour, day, month, year (2 digits), day of week (Sunday = 1)."""
    t = time.localtime(ts)
    return bytes([t.tm_sec, t.tm_min, t.tm_hour, t.tm_mday, t.tm_mon, t.tm_year % 100,
                  (t.tm_wday + 1) % 7 + 1])[:n]


def text(s, size):
    return s.encode('latin-1')[:size].ljust(size, b'\0')


class N4Device:
    def __init__(self, em=True, standby=False, version=(4, 98), unit_id=1234, clock_offset=0.0):
        now = time.time()
        self.t = {}
        self.v = dict(current=0, clock_off=clock_offset, em_clock_off=clock_offset, logging=False, next={}, first={},
                      unlocked=False, restart_until=0.0, em=em)
        mrt = self.t[0] = self.table(0, 71, 0)
        mrt[4:6] = unit_id.to_bytes(2, 'big')
        mrt[6:11], mrt[11], mrt[12] = b'TECHN', version[0], version[1]
        mrt[13:19] = bytes([4, 0, 8, 2, 3, 3])       # inputs/outputs, current and default rate index
        mrt[20], mrt[23:25], mrt[66:70] = 0x03, b'01', bytes([0, 1, 0x02, 0x00])  # 128 Kbytes
        nv = self.t[67] = bytearray(0x488)
        for ch, (tno, strat, unit, rng, rate, cap) in CHANNELS.items():
            bpp = 2 if strat == 10 else 1
            tab = self.t[tno] = self.table(tno, 38 + cap * bpp, strat)
            tab[4:6], tab[6:9], tab[9] = rate.to_bytes(2, 'big'), float3(rng), UNITS[unit]
            tab[12], tab[13] = (20, 230) if strat != 10 else (0, 254)
            nv[NV_TABLENUM[ch]] = tno
            self.set_records(tno, b'', now)
        self.t[ALARM_T] = self.table(ALARM_T, 103, 25)
        self.t[ALARM_T][17] = 1
        self.t[OUTPUTS_T] = self.table(OUTPUTS_T, 256, 17)
        sp = self.t[SCRATCH_T] = self.table(SCRATCH_T, 204, 33)
        sp[4:27] = text('N4 stand-in scratchpad.', 23)
        pc = self.t[PRESCON_T] = self.table(PRESCON_T, 38 + 4 * 96, 65)
        pc[4:19] = bytes([15, 24, 0, 38, 0, 38, 0, 76, 0x32, 2, 100, 100, 20, 30, 0x08])
        pc[34:38] = bytes([0, 50, 120, 240])
        for p in range(4):               # daily profiles: low at night, higher in the day
            for s in range(96):
                pc[38 + 96 * p + s] = 60 + 10 * p + (30 if 28 <= s < 88 else 0)
        nv[3:7] = bytes([ALARM_T, OUTPUTS_T, SCRATCH_T, PRESCON_T])
        mem = self.t[64] = bytearray(0xE725)
        mem[0x82:0x89] = bytes([150, 170, 0, 0, 0, 0, 128])
        nv[21:28], nv[28:30] = mem[0x82:0x89], mrt[4:6]
        nv[0x400:0x466] = (text('Newlog4 MkIII logger, firmware %d.%02d' % version, 35)
                           + text('Build 0142', 12) + text('N4 stand-in device (stubs/N4Logger)', 55))
        self.t[65], self.t[66] = bytearray(0x8001), bytearray(2)
        if em:
            es = self.t[15] = self.table(15, 284, 80)
            es[4:12] = bytes([0, 2, 10, 0, 0x01, 0xE2, 0x40, 58])   # EM/IP 2.10, serial, modem
            es[16:19], es[20], es[22:26] = bytes([175, 1, 84]), 0x03, mrt[4:6].rjust(4, b'\0')
            es[26:42], es[42:48] = text('356938035643809', 16), bytes([3, 3, 3, 3, 7, 0])
            es[55:69] = bytes([0, 2, 0, 0x81, 0, 0, 3, 5, 0, 0, 0x01, 0, 131, 30])
            es[69:101], es[133:173], es[173:178] = text('internet', 32), text('mqtt.example.invalid', 40), b'1883\0'
            self.t[16] = self.table(16, 8 + 1024, 81)
            self.t[16][4:8] = bytes([0, 8, 0, 8])
            ident = self.t[82] = self.table(82, 103, 82)
            ident[4:8], ident[9], ident[10:26] = es[7:11], es[11], es[26:42]
            ident[26:103] = es[133:210]
            self.t[83] = self.table(83, 0xFFFF, 83)
            self.log('EM/IP started')
        if not standby:                  # logging since 6 hours ago, records made up to now
            self.v.update(logging=True, log_start=self.logger_time(now) - 6 * 3600)
            mrt[22] = 1
        self.update(now)

    @staticmethod
    def table(number, length, strategy):
        tab = bytearray(length)
        tab[0:4] = bytes([number]) + length.to_bytes(2, 'big') + bytes([strategy])
        return tab

    # ---- state that moves with time -------------------------------------------------------
    def logger_time(self, now):
        return now + self.v['clock_off']

    def adc(self, ch, t):
        """Raw reading of analogue input ch (0 outlet, 1 inlet, 2/3 temperatures, 4 supply)."""
        day = 2 * math.pi * (t % 86400) / 86400
        pc = self.t[PRESCON_T]
        if ch == 0 and pc[18] & 1:       # controlling: outlet follows the target or the profile
            if pc[18] & 2:
                slot = int(t % 86400 // 60) // max(pc[4], 1)
                return pc[min(len(pc) - 1, pc[8] * 256 + pc[9] + slot)]
            return pc[11]
        v = {0: 100 + 40 * math.sin(day) + 5 * math.sin(t / 97), 1: 170 + 25 * math.sin(day + 1.5),
             2: 120 + 30 * math.sin(day - 0.5), 3: 110, 4: 200 + 10 * math.sin(t / 3600)}[ch]
        return max(0, min(254, int(v)))

    @staticmethod
    def pulses(t):
        return int(0.5 * t - 0.3 * 86400 / (2 * math.pi) * math.cos(2 * math.pi * t / 86400))

    def sample(self, ch, t, rate):
        if ch == 5:
            return min(0xFFFF, self.pulses(t) - self.pulses(t - rate)).to_bytes(2, 'big')
        off = self.t[64][0x84 + ch]
        return bytes([max(0, min(254, self.adc(ch, t) + (off - 256 if off >= 128 else off)))])

    def set_records(self, tno, data, first):
        tab = self.t[tno]
        bpp = 2 if tab[3] == 10 else 1
        tab[38:38 + len(data)] = data
        tab[10:12] = (38 + len(data)).to_bytes(2, 'big')
        tab[16:18] = (len(data) // bpp).to_bytes(2, 'big')
        tab[32:38] = clock_bytes(first, 6) if data else bytes(6)
        self.v['first'][str(tno)] = first

    def records(self, tno):
        tab = self.t[tno]
        return bytes(tab[38:tab[10] * 256 + tab[11]])

    def data_present(self):
        return any(self.t[c[0]][10] * 256 + self.t[c[0]][11] > 38 for c in CHANNELS.values())

    def latch(self, tab, status, bit, active, enable, when=None, t=0):
        if active and tab[enable] & bit:
            if when is not None and not tab[status] & bit:
                tab[when:when + 5] = clock_bytes(t, 6)[1:6]
            tab[status] |= bit

    def update(self, now):
        t = self.logger_time(now)
        mrt, mem, pc = self.t[0], self.t[64], self.t[PRESCON_T]
        mrt[59:66] = clock_bytes(t)
        for ch in range(5):
            mem[0x20 + 2 * ch] = self.adc(ch, t)
        logging = self.v['logging']
        for ch, c in CHANNELS.items():
            tab, tno = self.t[c[0]], c[0]
            rate = (tab[4] * 256 + tab[5]) / 10
            tab[14] = min(254, self.pulses(t) - self.pulses(t - 60)) if ch == 5 else self.sample(ch, t, 0)[0]
            if logging and rate > 0:
                nxt = self.v['next'].get(str(tno), self.v['log_start'])
                cap = (tab[1] * 256 + tab[2] - 38)
                if (t - nxt) / rate > cap:    # more than a full table to make: skip the oldest
                    nxt += ((t - nxt) // rate - cap) * rate
                data, first = self.records(tno), self.v['first'].get(str(tno), nxt)
                new = b''
                while nxt <= t:
                    new, nxt = new + self.sample(ch, nxt, rate), nxt + rate
                if new:
                    if not data:
                        first = nxt - rate * (len(new) // (2 if ch == 5 else 1))
                    data += new
                    drop = max(0, len(data) - cap)
                    first += rate * drop // (2 if ch == 5 else 1)
                    self.set_records(tno, data[drop:], first)
                self.v['next'][str(tno)] = nxt
                if ch != 5:
                    self.latch(tab, 19, 1, tab[14] > tab[13], 20, 22, t)
                    self.latch(tab, 19, 2, tab[14] < tab[12], 20, 27, t)
            now_bits = (0x10 if tab[14] > tab[13] else 0) | (0x20 if tab[14] < tab[12] else 0)
            tab[19] = tab[19] & 0xCF | now_bits & tab[20]     # high/low now, not latched
        da = self.t[ALARM_T]
        da[18] = sum(1 << i for i in range(8) if int(t) // (20 * (i + 1)) % 2)
        for i in range(8):
            if logging and da[18] & da[20] & (1 << i):
                if not da[25 + 5 * i]:
                    da[23 + 5 * i:28 + 5 * i] = clock_bytes(t, 6)[1:6]
                da[63 + 5 * i:68 + 5 * i] = clock_bytes(t, 6)[1:6]
                da[19] |= 1 << i
        if logging:
            self.latch(mrt, 19, 1, mem[0x28] < mem[0x82], 20)
            self.latch(mrt, 19, 2, mem[0x28] < mem[0x83], 20)
            if pc[18] & 1:
                target, out = pc[11], self.t[1][14]
                self.latch(pc, 19, 1, out > target + pc[16], 20, 22, t)
                self.latch(pc, 19, 2, out < target - pc[16], 20, 27, t)
        pc[32:34] = self.sample(5, t, (self.t[3][4] * 256 + self.t[3][5]) / 10)
        if self.v['em']:
            es = self.t[15]
            es[48:55] = clock_bytes(now + self.v['em_clock_off'])
            es[12], es[13] = 185 + int(3 * math.sin(now / 300)), 240
            es[14:16] = (395 + int(20 * math.sin(now / 1800))).to_bytes(2, 'big')
            self.latch(es, 19, 1, es[13] < es[16], 20)
            self.latch(es, 19, 2, es[14] * 256 + es[15] < es[17] * 256 + es[18], 20)

    def log(self, line):
        """Append a line to the EM log (table 16), dropping the oldest lines when it is full."""
        if not self.v['em']:
            return
        lg = self.t[16]
        end, unsent = lg[4] * 256 + lg[5], lg[6] * 256 + lg[7]
        rec = time.strftime('%d/%m/%y %H:%M:%S ', time.localtime(time.time() + self.v['em_clock_off']))
        rec = (rec + line + '\r\n').encode('latin-1')
        body = bytes(lg[8:end]) + rec
        drop = max(0, len(body) - (len(lg) - 8))
        if drop:
            drop = body.index(b'\n', drop) + 1
        body = body[drop:]
        lg[8:8 + len(body)] = body
        lg[4:8] = (8 + len(body)).to_bytes(2, 'big') + max(8, unsent - drop).to_bytes(2, 'big')

    # ---- packets ---------------------------------------------------------------------------
    def reply(self, cmd, addr, data):
        p = bytes(self.t[0][4:6]) + bytes([cmd, addr >> 8, addr & 0xFF, len(data)]) + bytes(data)
        c = crc8408(p)
        return p + bytes([c & 0xFF, c >> 8])

    def handle(self, pkt, now):
        """One packet from the PC -> the answer (bytes), or None for no answer."""
        ident = pkt[0] * 256 + pkt[1]
        if ident not in (0, self.t[0][4] * 256 + self.t[0][5]) or now < self.v['restart_until']:
            return None
        self.update(now)
        cmd, addr, n = pkt[2], pkt[3] * 256 + pkt[4], pkt[5]
        cur = self.v['current']
        tab = self.t[cur]
        if cmd == 0x52:                                   # 'R'ead
            if addr >= len(tab):
                return self.reply(0x53, addr, [ADDR_ERR])
            if n == 0 or addr + n > len(tab):
                return self.reply(0x53, addr, [LEN_ERR])
            return self.reply(0x57, addr, tab[addr:addr + n])
        if cmd == 0x47:                                   # modem pass-through: nothing behind it
            self.log('Modem pass-through requested (flags %d), no modem' % pkt[6])
            return self.reply(0x53, addr, [OK])
        if cmd != 0x57:
            return self.reply(0x53, addr, [1])            # InvalidCommand
        data = bytes(pkt[6:6 + n])
        if addr == 0 and n == 1:                          # table select
            if data[0] not in self.t:
                return self.reply(0x53, addr, [NO_TABLE])
            self.v['current'] = data[0]
            return self.reply(0x53, addr, [OK])
        if cur == 64 and addr <= 0x5E < addr + n and data[0x5E - addr] == 8:
            self.reset()
            return None
        return self.reply(0x53, addr, [self.write(cur, tab, addr, data, now)])

    def write(self, cur, tab, addr, data, now):
        if addr + len(data) > len(tab) or not data:
            return ADDR_ERR if addr >= len(tab) else LEN_ERR
        rules = WRITABLE.get('data' if cur <= 16 and tab[3] in (1, 2, 3, 4, 5, 6, 10) else
                             tab[3] if cur <= 16 or cur in (82, 83) else 'T%d' % cur, [])
        kinds = []
        for i in range(addr, addr + len(data)):
            kind = next((k for a, b, k in rules if a <= i < b), None)
            if kind is None:
                return READ_ONLY
            if kind == 'd' and self.data_present():
                return MUST_CLEAR
            if kind == 'i' and not self.v['unlocked']:
                return ILLEGAL_WRITE
            kinds.append(kind)
        if cur == 0:
            new = bytearray(tab)
            new[addr:addr + len(data)] = data
            if addr <= 22 < addr + len(data):
                err = self.control(new[22], now)
                if err:
                    return err
            if addr + len(data) > 59 and addr < 66:
                if self.v['logging'] or self.data_present():
                    return READ_ONLY
                if addr < 65:
                    try:
                        s, mi, h, d, mo, y = new[59:65]
                        ts = time.mktime((2000 + y, mo, d, h, mi, s, 0, 0, -1))
                        if not (s < 60 and mi < 60 and h < 24 and time.localtime(ts).tm_mday == d):
                            return OUT_OF_RANGE
                    except (OverflowError, ValueError):
                        return OUT_OF_RANGE
                    self.v['clock_off'] = ts - now
                    self.log('Logger clock set')
            if addr <= 17 < addr + len(data) and not 3 <= new[17] <= 7:
                return OUT_OF_RANGE
        for i, k in zip(range(addr, addr + len(data)), kinds):
            if k == 'c':
                tab[i] &= data[i - addr]
            elif k != 'x':
                tab[i] = data[i - addr]
        if cur == 15 and addr <= 67 < addr + len(data):
            return self.em_function((data[67 - addr] - tab[67]) & 0xFF, now)   # added to the value
        if cur == 15 and addr < 55 and addr + len(data) > 48:
            s, mi, h, d, mo, y = tab[48:54]
            self.v['em_clock_off'] = time.mktime((2000 + y, mo, d, h, mi, s, 0, 0, -1)) - now
            self.log('EM clock set')
        if cur == 82:
            es = self.t[15]
            es[7:11], es[11], es[26:42], es[133:210] = tab[4:8], tab[9], tab[10:26], tab[26:103]
            self.v['unlocked'] = False
            self.log('Identity written')
        self.update(now)
        return OK

    def control(self, value, now):
        """MRT byte 22: 1 starts logging, 0 stops it, 0xFE clears the data."""
        mrt = self.t[0]
        if value == mrt[22] or value in (0, 1) and self.v['logging'] == bool(value):
            return OK
        if value == 1:
            if self.data_present():
                return MUST_CLEAR
            self.v.update(logging=True, log_start=float(int(self.logger_time(now)) + 1), next={}, first={})
            self.log('Logging started')
        elif value == 0:
            self.v['logging'] = False
            self.log('Logging stopped')
        elif value == 0xFE:
            if self.v['logging']:
                return ILLEGAL_WRITE
            for tno, *_ in CHANNELS.values():
                self.set_records(tno, b'', now)
                self.t[tno][19], self.t[tno][22:32] = 0, bytes(10)
            self.t[ALARM_T][19], self.t[ALARM_T][23:103] = 0, bytes(80)
            self.log('Data cleared')
            value = 0
        else:
            return OUT_OF_RANGE
        mrt[22] = value
        return OK

    def em_function(self, code, now):
        es, fw, lg = self.t[15], self.t[83], self.t[16]
        if code in (6, 7):
            length = fw[5] * 256 + fw[6]
            good = 0 < length <= len(fw) - FW_DATA and hashlib.md5(fw[FW_DATA:FW_DATA + length]).digest() == fw[7:23]
            fw[4] = OK if good else FW_INVALID
            self.log('Firmware %s (%d bytes)' % ('valid' if good else 'invalid', length))
            if not good:
                return FW_INVALID
            if code == 7:                 # install: the EM restarts with the next version number
                minor = es[6] + 1
                es[5], es[6] = es[5] + minor // 100, minor % 100
                es[42], self.v['current'], self.v['restart_until'] = es[43], 0, now + 3
                self.log('Firmware installed, EM/IP %d.%02d restarting' % (es[5], es[6]))
                return FW_UPDATING
        elif code == 31:
            self.v['unlocked'] = True
        elif code == 3:
            lg[6:8] = lg[4:6]
        elif code == 4:
            lg[6:8] = bytes([0, 8])
        elif code == 5:
            lg[4:8] = bytes([0, 8, 0, 8])
        elif code in (1, 2):
            self.log(('Modem reboot', 'MQTT broker reset')[code - 1] + ' requested')
        elif code != 0:
            return OUT_OF_RANGE
        return OK

    def reset(self):
        """Logger reset: settings come back from non-volatile memory; no answer is sent."""
        mrt, mem, nv = self.t[0], self.t[64], self.t[67]
        mrt[4:6], mrt[17], mrt[19] = nv[28:30], mrt[18], 0
        mem[0x82:0x89], mem[0x0B], self.v['current'] = nv[21:28], 0, 0
        self.log('Logger reset')

    # ---- state file ------------------------------------------------------------------------
    def save(self, path):
        with open(path + '.tmp', 'w') as f:
            json.dump({'v': self.v, 't': {k: base64.b64encode(bytes(b)).decode() for k, b in self.t.items()}}, f)
        os.replace(path + '.tmp', path)

    def load(self, path):
        with open(path) as f:
            st = json.load(f)
        self.v.update(st['v'])
        self.t = {int(k): bytearray(base64.b64decode(b)) for k, b in st['t'].items()}


def frames(buf):
    """Split complete, CRC-valid N4 packets off the front of buf; skip bytes that start none."""
    out, i = [], 0
    while len(buf) - i >= 9:
        n = 9 if buf[i + 2] == 0x52 else 8 + buf[i + 5]
        if buf[i + 2] in (0x52, 0x57, 0x47) and len(buf) - i >= n and \
                crc8408(buf[i:i + n - 2]) == buf[i + n - 2] | buf[i + n - 1] << 8:
            out.append(bytes(buf[i:i + n]))
            del buf[:i + n]
            i = 0
        else:
            i += 1
    return out


def main():
    ap = argparse.ArgumentParser(description='Stand-in for an N4 (Newlog4) logger on a serial device.')
    ap.add_argument('device', help='serial device path, e.g. one end of a socat pty pair')
    ap.add_argument('--state', help='JSON file to load the device state from and save it to')
    ap.add_argument('--no-em', action='store_true', help='a logger alone, no EM/IP module')
    ap.add_argument('--standby', action='store_true', help='start not logging, with no data')
    ap.add_argument('--version', default='4.98', help='logger firmware version (default 4.98)')
    ap.add_argument('--unit-id', type=int, default=1234)
    ap.add_argument('--clock-offset', type=float, default=0, help='logger and EM clocks ahead of local time (s)')
    ap.add_argument('-v', '--verbose', action='store_true', help='print packets on stderr')
    a = ap.parse_args()
    major, minor = (int(x) for x in a.version.split('.'))
    dev = N4Device(not a.no_em, a.standby, (major, minor), a.unit_id, a.clock_offset)
    if a.state and os.path.exists(a.state):
        dev.load(a.state)
    fd, buf, last_rx, saved = None, bytearray(), 0.0, time.time()
    try:
        while True:
            if fd is None:
                try:
                    fd = os.open(a.device, os.O_RDWR | os.O_NOCTTY | os.O_NONBLOCK)
                    tty.setraw(fd)
                except OSError:
                    fd = None
                    time.sleep(0.5)
                    continue
            ready = select.select([fd], [], [], 0.5)[0]
            now = time.time()
            if ready:
                try:
                    chunk = os.read(fd, 4096)
                except OSError:
                    chunk = b''
                if not chunk:                  # the line went away (socat ended): wait for it
                    os.close(fd)
                    fd = None
                    continue
                if now - last_rx > 0.3:
                    buf.clear()                # a pause ends any partial packet
                buf += chunk
                last_rx = now
                for pkt in frames(buf):
                    ans = dev.handle(pkt, time.time())
                    if a.verbose:
                        print('<', pkt.hex(' '), '\n>', ans.hex(' ') if ans else '(none)', file=sys.stderr)
                    if ans:
                        os.write(fd, ans)
                del buf[:max(0, len(buf) - 263)]
            else:
                dev.update(now)
            if a.state and now - saved > 2:
                dev.save(a.state)
                saved = now
    except KeyboardInterrupt:
        pass
    finally:
        if a.state:
            dev.save(a.state)


if __name__ == '__main__':
    main()
