#!/usr/bin/env python3
"""STAND-IN for a data logger's GSM modem (what DrameNex's Tools > Terminal talks to); not the real device.

It plays, on one end of a pty pair, a C4 (Cello) or N4 (Newlog4) logger and, behind the logger's modem
pass-through, a Telit or Sierra Wireless modem with its SIM and the cells it hears. Every answer is computed
from STATE (below) and the command received; nothing is replayed from a transcript. Standard library only.

    socat pty,raw,echo=0,link=/tmp/dn-pc pty,raw,echo=0,link=/tmp/dn-dev &
    python3 stubs/LoggerModem/loggermodem.py /tmp/dn-dev [--password X] [--pc /tmp/dn-pc] [--set key=value ...]

DrameNex's port option (registry Comms\\CommPort) is the other end, /tmp/dn-pc. With --pc the stand-in reads the
bit rate DrameNex set on that end: bytes sent at a rate other than the logger's (1200 bps, or as set by J) or the
modem's (+IPR, 9600) are lost both ways, as on a real line (a second wake while the modem is still connected then
behaves as the terminal expects). --set changes a STATE field, e.g. model=SL8082, logger=N4, pin=1234, sim=0,
version=C430, apn=wrong. The traffic is logged on stderr.
"""
import os, re, sys, time, select, termios, tty, argparse

STATE = dict(
    logger='C4', version='C440', password='', n4_id=4321, battery=1, gsm=1,     # the logger
    apn='internet', apn_user='web', apn_pass='web',                            # its APN (C4 960.., N4 table 15)
    model='ME910C1-WW', imei='354876110234561', serial='1A2B3C4D5E', wits='2.10',   # the modem
    sim=1, imsi='234150123456789', iccid='89441000123456789012', msisdn='+447700900456',
    pin='', puk='12345678', csca='+447785016005', reserve='500,9841,37',       # SIM; reserve,update ref,total
    boot=1.0, regtime=3.0, supply=3.81)                                        # seconds to boot / to register
# model: make, revision, radios (+WS46 modes; Sierra: WWSM modes), 4G AcT, 3G bands (Telit: None = no 3G;
# Sierra: +WUBS mask), LTE bands
MODELS = {'ME910C1-WW': ('Telit', 'M0B.660007', (12, 28, 30), 8, None, (1, 2, 3, 4, 5, 8, 12, 13, 18, 19, 20, 25, 26, 28, 66, 71, 85)),
          'LE910-EU1': ('Telit', '20.00.403', (12, 22, 25, 28, 29, 30, 31), 7, 7, (1, 3, 7, 8, 20)),
          'SL8082': ('Sierra', 'R7.54.0.A1.201805041040.SL808xT', (0, 1, 2), None, 0x93, ()),
          'Q24PL': ('Sierra', 'R7.46.0.201306281402.Q24PL001', (), None, 0, ())}
# cells in range: PLMN, radio (0 2G, 2 3G, 7 4G), band (MHz, LTE band number), channel, LAC/TAC, cell id, dBm, BSIC/PSC
CELLS = [('23415', 0, 900, 62, 0x1A2B, 0x3C4D, -71, 52), ('23415', 0, 1800, 698, 0x1A2B, 0x3C4E, -85, 41),
         ('23410', 0, 900, 10, 0x0B01, 0x2211, -90, 17), ('23415', 2, 2100, 10737, 0x1A2B, 0xA1B2C, -80, 301),
         ('23415', 7, 20, 6300, 0x1A2B, 0xA1B2C3, -70, 0), ('23415', 7, 3, 1617, 0x1A2B, 0xA1B2C4, -92, 0)]
OPERATORS = {'23415': ('Vodafone UK', 'voda UK'), '23410': ('O2 - UK', 'O2 - UK')}
APNS = {'internet': ('web', 'web')}                      # APNs the network accepts, with user name and password
NUMBER_SERVICE = ('+447700900123', '555000123')          # answers any SMS with "Your number is: <msisdn>"
TELIT_2G = [{900, 1800}, {900, 1900}, {850, 1800}, {850, 1900}, {900, 1800, 1900}, {850, 900, 1800, 1900}]
SIERRA_2G = [{850}, {900}, {1800}, {1900}, {850, 1900}, {900, 1800}, {900, 1900}, {850, 900, 1800, 1900}]
TELIT_3G = [{2100}, {1900}, {850}, {850, 1900, 2100}, {850, 1900}, {900}, {900, 2100}, {1700}]
SIERRA_3G = {1: 2100, 2: 1900, 4: 1800, 8: 1700, 16: 850, 32: 800, 64: 2600, 128: 900}
WS46 = {12: (0,), 22: (2,), 25: (7, 2, 0), 28: (7,), 29: (2, 0), 30: (7, 0), 31: (7, 2)}   # 27.007, by preference
ERRTEXT = {3: 'Operation not allowed', 4: 'Operation not supported', 10: 'SIM not inserted', 11: 'SIM PIN required',
           12: 'SIM PUK required', 16: 'Incorrect password', 30: 'No network service', 149: 'PDP authentication failure',
           553: 'Context already activated', 555: 'Activation failed', 812: 'Bearer connection failure: GPRS network failure',
           814: 'Bearer connection failure: PPP authentication failed'}
SETTINGS = ('+IFC', '+CNMI', '+CLIP', '+CTZU', '+CGEREP', '+CMGF', '+CSAS', '+WAIP', '+WGPRS', '+WIND', '+WHCNF', '#QSS',
            '#E2ESC', '#NITZ', '#SCFG', '#SCFGEXT', '#SCFGEXT2', '#MSCLASS', '#RXDIV', '#GPIO', '#SLED', '#SLEDSAV', '#CCIOTOPT')
GSM = ('@£$¥èéùìòÇ\nØø\rÅåΔ_ΦΓΛΩΠΨΣΘΞ\x1bÆæßÉ !"#¤%&\'()*+,-./0123456789:;<=>?'
       '¡ABCDEFGHIJKLMNOPQRSTUVWXYZÄÖÑÜ§¿abcdefghijklmnopqrstuvwxyzäöñüà')
SPEEDS = {getattr(termios, 'B%d' % r): r for r in (1200, 2400, 4800, 9600, 19200, 38400, 57600, 115200)}
J_RATES = {'12': 1200, '24': 2400, '48': 4800, '96': 9600, '19': 19200, '38': 38400, '57': 57600, '11': 115200}
SOH, EOT, ACK, NAK, CAN = 1, 4, 6, 0x15, 0x18
MODEM_MODES = ('modem', 'pdu', 'xmodem')


class Err(Exception):                                    # a final result: ERROR, +CME ERROR: n, +CMS ERROR: n
    def __init__(self, code=None, sms=False): self.code, self.sms = code, sms


def crc8408(data):                                       # CRC-16, reflected poly 8408, init FFFF (as DrameNex)
    crc = 0xFFFF
    for b in data:
        crc ^= b
        for _ in range(8): crc = (crc >> 1) ^ 0x8408 if crc & 1 else crc >> 1
    return crc


def semi(d):                                             # digits as swapped semi-octets, F padded
    d += 'F' * (len(d) % 2)
    return ''.join(d[i + 1] + d[i] for i in range(0, len(d), 2))


def pack7(text):                                         # UDL + GSM 7-bit packed user data
    v = sum((GSM.index(c) if c in GSM else 63) << (7 * i) for i, c in enumerate(text))
    return '%02X' % len(text) + v.to_bytes((len(text) * 7 + 7) // 8, 'little').hex().upper()


def split_args(s, sep=','):                              # split outside quotes; the quotes are kept
    out, cur, q = [], '', False
    for c in s:
        q ^= c == '"'
        if c == sep and not q: out, cur = out + [cur], ''
        else: cur += c
    return out + [cur]


def unq(a): return a.strip().strip('"')
def digits(n): return re.sub(r'\D', '', n)


class Stub:
    def __init__(self, fd, pcfd, st):
        self.fd, self.pcfd, self.st = fd, pcfd, st
        self.make, self.rev, self.radios, self.lte, self.g3, self.ltebands = MODELS[st['model']]
        self.mode = 'n4' if st['logger'] == 'N4' else 'sleep'
        self.lrate, self.ipr, self.line, self.rx_t, self.timers, self.out = 1200, 9600, '', time.time(), [], bytearray()
        self.n4buf, self.n4table, self.n4mem, self.modem_on, self.saved = b'', 0, {15: self.apn_block(69, 16, 16).ljust(256, b'\0')}, False, (1, 0)
        self.ws46, self.iws46, self.wwsm = (25 if 25 in self.radios else 30), 2, ((2, 1) if 2 in self.radios else None)
        self.bnd2g, self.bnd3g = (5, 6) if self.make == 'Telit' else (5, 0x81 & self.g3)
        self.ok4 = self.bnd4g = sum(1 << (b - 1) for b in self.ltebands if b <= 32)
        self.ok4x = self.bnd4gx = sum(1 << (b - 65) for b in self.ltebands if b >= 65)
        self.cops_mode, self.cops_plmn, self.cops_fmt, self.regn = 0, '', 0, {'CREG': 0, 'CGREG': 0, 'CEREG': 0}
        self.cgclass, self.settings, self.sms, self.mr, self.monisel = 'B', {'+CNMI': '2,1,0,0,0'}, {}, 0, 0
        self.ctx, self.wopen, self.key, self.pdu_len = {}, 1, '', 0

    def apn_block(self, at, nuser, npass):               # APN server (32), user name, password as the logger keeps them
        mem = bytearray(at + 32 + nuser + npass)
        for a, s, n in ((at, self.st['apn'], 32), (at + 32, self.st['apn_user'], nuser), (at + 32 + nuser, self.st['apn_pass'], npass)):
            mem[a:a + len(s[:n])] = s[:n].encode()
        return mem

    # ---------------------------------------------------------------- the line, rates, timers
    def log(self, tag, data): sys.stderr.write('%s %s %s\n' % (time.strftime('%H:%M:%S'), tag, repr(data)[1:]))

    def rates_match(self):
        rate = self.ipr if self.mode in MODEM_MODES else self.lrate
        return self.pcfd is None or SPEEDS.get(termios.tcgetattr(self.pcfd)[5]) == rate

    def send(self, s):                                   # checked at the rate of the moment, written by flush
        b = s if isinstance(s, bytes) else s.encode('latin-1')
        if self.rates_match(): self.out += b
        else: self.log('lost>', b)

    def flush(self):
        if self.out: self.log('  <', bytes(self.out)); os.write(self.fd, self.out); self.out = bytearray()

    def later(self, secs, fn): self.timers.append((time.time() + secs, fn))

    def receive(self, data):
        now = time.time()
        if self.mode == 'n4' and now - self.rx_t > 0.1: self.n4buf = b''    # a gap ends an N4 packet
        self.rx_t = now
        if not self.rates_match(): return self.log('lost ', data)
        self.log('PC> ', data)
        for b in data: getattr(self, 'rx_' + self.mode)(b)
        self.flush()

    def tick(self):
        now = time.time()
        for t in [t for t in self.timers if t[0] <= now]: self.timers.remove(t); t[1]()
        idle = now - self.rx_t                           # the logger's timeouts (as Simulator_C4); pass-through 60 s
        if idle > {'wake': 1.07, 'computer': 1.6, 'delay': 2.14, 'modem': 60}.get(self.mode, 1e9): self.sleep()
        if self.mode == 'xmodem' and self.xbuf and idle > 1: self.xbuf = b''; self.send(bytes([NAK]))
        self.flush()

    def sleep(self):
        if self.mode in MODEM_MODES: self.modem_on = False
        self.mode, self.lrate, self.line = ('n4' if self.st['logger'] == 'N4' else 'sleep'), 1200, ''

    # ---------------------------------------------------------------- C4 logger: wake, computer mode
    def rx_sleep(self, b): self.mode, self.charlimit = 'wake', 2     # the first character only wakes it
    def rx_delay(self, b): pass                          # after a wrong password

    def rx_wake(self, b):
        if chr(b) in 'Cc':
            self.mode, self.line, self.pw_pending = 'computer', '', self.st['password'] != ''
            self.send('\r' + self.st['version'] + ('P' if self.pw_pending else '\r'))
        else:
            self.charlimit -= 1
            if self.charlimit == 0: self.sleep()

    def rx_computer(self, b):
        if b != 13: self.line += chr(b); return
        cmd, self.line = self.line.strip(), ''
        c = cmd[:1].upper()
        if self.pw_pending:
            if cmd == self.st['password']: self.pw_pending = False; return self.send('\r')
            self.mode = 'delay'; return self.send('\rE\r')
        if c == 'D':                                     # memory dump: per 16-byte row, CR then 32 hex digits
            a = cmd[1:9] + 'FFFFFFFF'[len(cmd[1:9]):]
            start, end = int(a[:4], 16), int(a[4:], 16)
            mem = self.apn_block(960, 32, 16).ljust(end + 1, b'\0')
            self.send('\r' + ''.join(mem[r:min(r + 16, end + 1)].hex().upper() + '\r' for r in range(start, end + 1, 16)))
        elif c == 'G':                                   # modem pass-through; N = no battery, E = no modem
            self.send('\rN\r' if not self.st['battery'] else '\rE\r' if not self.st['gsm'] else '\r')
            if self.st['battery'] and self.st['gsm']: self.pass_through()
        elif c == 'J' and cmd[1:3] in J_RATES: self.send('\r'); self.lrate = J_RATES[cmd[1:3]]
        elif c == 'Q': self.sleep()
        elif c: self.send('E\r')

    def pass_through(self):
        self.mode, self.line = 'modem', ''
        if not self.modem_on: self.power_up()

    # ---------------------------------------------------------------- N4 logger: binary packets
    def rx_n4(self, b):
        p = self.n4buf = self.n4buf + bytes([b])
        if len(p) < 6 or len(p) < (9 if p[2] == ord('R') else 8 + p[5]): return
        self.n4buf = b''
        if crc8408(p[:-2]) != p[-2] | p[-1] << 8: return self.log('bad CRC', p)
        cmd, addr, n = chr(p[2]), p[3] << 8 | p[4], p[5]
        table, status, data = self.n4mem.setdefault(self.n4table, bytearray(256)), 0, None
        if cmd == 'W' and addr == 0 and n == 1:          # table select
            self.n4table, status = p[6], 0 if p[6] <= 16 or p[6] in (64, 65, 66, 67, 80, 81, 82, 83) else 6
        elif cmd == 'W': table[addr:addr + n] = p[6:6 + n]
        elif cmd == 'R': data = bytes(table[addr:addr + n]).ljust(n, b'\0')
        elif cmd == 'G': status = 0 if self.st['gsm'] and self.st['battery'] else 128
        else: status = 1
        body = bytes([self.st['n4_id'] >> 8, self.st['n4_id'] & 255, ord('W' if data else 'S'), p[3], p[4]])
        body += bytes([len(data)]) + data if data else bytes([1, status])
        c = crc8408(body)
        self.send(body + bytes([c & 255, c >> 8]))
        if cmd == 'G' and status == 0: self.pass_through()

    # ---------------------------------------------------------------- the modem: AT command state
    def power_up(self, secs=None):
        self.modem_on, self.t_boot, self.boot_secs, self.restart = True, time.time(), secs or self.st['boot'], False
        self.t_reg, (self.echo, self.cmee) = self.t_boot + self.boot_secs, self.saved
        self.pin_state, self.pin_tries = ('SIM PIN' if self.st['pin'] else 'READY'), 3
        self.cfun, self.active, self.wip, self.bearer = 1, False, False, {}

    def rx_modem(self, b):
        if time.time() - self.t_boot < self.boot_secs: return      # still booting: deaf
        if self.echo: self.send(bytes([b]))
        if b == 8: self.line = self.line[:-1]
        elif b == 10: pass
        elif b != 13: self.line += chr(b)
        else:
            line, self.line = self.line.strip(), ''
            if line == '---': self.mode, self.pw_pending = ('n4' if self.st['logger'] == 'N4' else 'computer'), False
            elif line == '+++': self.sleep()             # the logger switches the modem off
            elif line.upper().startswith('AT'): self.at_line(line[2:])

    def rx_pdu(self, b):                                 # SMS PDU after the "> " prompt, ended by Ctrl-Z (ESC cancels)
        if self.echo: self.send(bytes([b]))
        if b in (26, 27):
            pdu, self.line, self.mode = self.line.strip(), '', 'modem'
            if b == 26: self.later(1, lambda: self.submit(pdu))
        else: self.line += chr(b)

    def final(self, e=None):
        if e is None: return '\r\nOK\r\n'
        if e.sms: return '\r\n+CMS ERROR: %d\r\n' % e.code
        if e.code is None or self.cmee == 0: return '\r\nERROR\r\n'
        return '\r\n+CME ERROR: %s\r\n' % (ERRTEXT.get(e.code, e.code) if self.cmee == 2 else e.code)

    def at_line(self, body):
        out = ''
        for tok in split_args(body, ';'):
            try: r = self.at_cmd(tok.strip()) if tok.strip() else []
            except Err as e: return self.send(out + self.final(e))
            except (ValueError, IndexError): return self.send(out + self.final(Err()))   # malformed arguments
            if r is None: return self.send(out)      # the command answers by itself (later, or a prompt)
            out += ''.join('\r\n%s\r\n' % x for x in r)
        self.send(out + self.final())
        if self.restart: self.power_up(4.0)         # +CFUN=1 (Sierra) / #REBOOT restart after their OK

    def at_cmd(self, tok):
        m = re.match(r'([+#!][A-Za-z][A-Za-z0-9]*)(=\?|\?|=)?(.*)$', tok)
        if not m:                                        # basic commands: E1, I3, &W, Z ...
            out = []
            for c, n in re.findall(r'(&?[A-Za-z])(\d*)', tok.upper()):
                if c == 'E': self.echo = int(n or 0)
                elif c == 'I': out.append(self.rev if n == '3' else self.st['model'])
                elif c == '&W': self.saved = (self.echo, self.cmee)
                elif c not in ('Z', '&P', '&F', 'V', 'Q'): raise Err()
            return out
        name, op, arg = m.group(1).upper(), m.group(2) or '', m.group(3)
        sierra = name[0] == '!' or (name.startswith('+W') and name != '+WS46') or name == '+DNPKEY'
        if (name[0] == '#' and self.make != 'Telit') or (sierra and self.make != 'Sierra'): raise Err()
        fn = getattr(self, {'+': 'p_', '#': 'h_', '!': 'x_'}[name[0]] + name[1:], None)
        if fn: return fn(op, split_args(arg) if arg else [])
        if name not in SETTINGS: raise Err()
        if name == '+CNMI' and op: self.need_sim(sms=True)      # plain settings: kept and read back
        if op == '=': self.settings[name] = arg
        return ['%s: %s' % (name, self.settings.get(name, '0'))] if op == '?' else []

    # ---------------------------------------------------------------- SIM, radio, registration
    def need_sim(self, sms=False):
        if not self.st['sim']: raise Err(310 if sms else 10, sms)
        if self.pin_state != 'READY': raise Err(311 if sms else (11 if self.pin_state == 'SIM PIN' else 12), sms)

    def band_on(self, c):
        if c[1] == 0: return c[2] in (TELIT_2G if self.make == 'Telit' else SIERRA_2G)[self.bnd2g]
        if c[1] == 2 and self.make == 'Telit': return self.g3 is not None and c[2] in TELIT_3G[self.bnd3g]
        if c[1] == 2: return any(c[2] == f for bit, f in SIERRA_3G.items() if self.bnd3g & bit)
        return bool(self.bnd4g >> (c[2] - 1) & 1) if c[2] <= 32 else bool(self.bnd4gx >> (c[2] - 65) & 1)

    def radio_order(self):
        if self.make == 'Telit': return [r for r in WS46[self.ws46] if r != 2 or self.g3 is not None]
        if self.wwsm is None: return [0]
        return [[0], [2], [2, 0], [0, 2], [2, 0]][self.wwsm[0] + (self.wwsm[1] if self.wwsm[0] == 2 else 0)]

    def radio_off(self):
        return not self.modem_on or self.cfun != 1 or not self.st['sim'] or self.pin_state != 'READY' or self.cops_mode == 2

    def serving(self):                                   # the cell the modem camps on (home network first)
        if self.radio_off() or time.time() < self.t_reg + self.st['regtime']: return None
        for plmn in ([self.cops_plmn] if self.cops_mode == 1 else [self.st['imsi'][:5], None]):
            for r in self.radio_order():
                cs = [c for c in CELLS if c[1] == r and self.band_on(c) and plmn in (c[0], None)]
                if cs: return max(cs, key=lambda c: c[6])

    def act(self, c): return (8 if self.iws46 in (0, 2) else 9) if c[1] == 7 and self.lte == 8 else c[1]

    def reg(self, ps):                                   # +CREG/+CGREG <stat>
        c = self.serving()
        if c is None: return 0 if self.radio_off() else 2
        if not ps and self.act(c) == 9: return 3        # NB-IoT has no circuit switched domain
        return 1 if c[0] == self.st['imsi'][:5] else 5

    def reg_reply(self, name, op, a):
        if op == '=': self.regn[name] = int(a[0]); return []
        if op == '=?': return ['+%s: (0-2)' % name]
        st, c = self.reg(name != 'CREG'), self.serving()
        if name == 'CEREG' and (c is None or c[1] != 7) and st in (1, 5): st = 0
        s = '+%s: %d,%d' % (name, self.regn[name], st)
        return [s + (',"%04X","%X",%d' % (c[4], c[5], self.act(c)) if self.regn[name] == 2 and c and st in (1, 5) else '')]

    def p_CREG(self, op, a): return self.reg_reply('CREG', op, a)
    def p_CGREG(self, op, a): return self.reg_reply('CGREG', op, a)
    def p_CEREG(self, op, a): return self.reg_reply('CEREG', op, a)

    def p_COPS(self, op, a):
        if op == '=?':                                   # network search: answers after a while
            if self.cfun != 1: raise Err(30)
            c0, seen, items = self.serving(), set(), []
            for c in CELLS:
                if (c[0], c[1]) not in seen and self.band_on(c) and c[1] in self.radio_order():
                    seen.add((c[0], c[1]))
                    n = OPERATORS.get(c[0], (c[0], c[0]))
                    cur = 2 if c0 and (c0[0], c0[1]) == (c[0], c[1]) else 1
                    items.append('(%d,"%s","%s","%s",%d)' % (cur, n[0], n[1], c[0], self.act(c)))
            self.later(3, lambda: self.send('\r\n+COPS: %s,,(0-4),(0-2)\r\n' % ','.join(items) + self.final()))
            return None
        if op == '=':
            mode = int(a[0] or 0)
            if len(a) > 1 and a[1]: self.cops_fmt = int(a[1])
            if mode == 3: return []
            if mode == 1:
                if unq(a[2]) not in {c[0] for c in CELLS}: raise Err(30)
                self.cops_plmn = unq(a[2])
            self.cops_mode, self.t_reg = mode, time.time()
            return []
        c = self.serving()
        if c is None: return ['+COPS: %d' % self.cops_mode]
        oper = c[0] if self.cops_fmt == 2 else OPERATORS.get(c[0], (c[0],))[0]
        return ['+COPS: %d,%d,"%s",%d' % (self.cops_mode, self.cops_fmt, oper, self.act(c))]

    def p_CSQ(self, op, a):
        c = self.serving()
        return ['+CSQ: %d,%d' % ((max(0, min(31, (c[6] + 113) // 2)), 0) if c else (99, 99))]

    def p_CFUN(self, op, a):
        if op == '?': return ['+CFUN: %d' % self.cfun]
        self.cfun, self.t_reg = int(a[0] or 1), time.time()
        self.restart = self.cfun == 1 and self.make == 'Sierra'       # a Sierra restarts on +CFUN=1
        return []

    def h_REBOOT(self, op, a): self.restart = True; return []

    def p_IPR(self, op, a):
        if op == '?': return ['+IPR: %d' % self.ipr]
        r = int(a[0])
        if r and r not in SPEEDS.values(): raise Err(4)
        self.later(0.05, lambda: setattr(self, 'ipr', r or self.ipr))  # after the OK
        return []

    # ---------------------------------------------------------------- identity, SIM
    def p_CGMR(self, op, a): return [self.rev]
    def p_CGMM(self, op, a): return [self.st['model']]
    def p_CGMI(self, op, a): return ['Telit' if self.make == 'Telit' else 'Sierra Wireless']
    def p_CGSN(self, op, a): return [self.st['imei']]
    def p_CIMI(self, op, a): self.need_sim(); return [self.st['imsi']]

    def p_FLID(self, op, a):
        if self.make != 'Sierra': raise Err()
        return ['"%s"' % self.st['serial']]

    def p_CMEE(self, op, a):
        if op == '=': self.cmee = int(a[0] or 0); return []
        return ['+CMEE: %d' % self.cmee]

    def p_CCID(self, op, a):                             # Telit answers only #CCID
        if self.make == 'Telit': raise Err()
        if not self.st['sim']: raise Err(10)
        return ['+CCID: "%s"' % self.st['iccid']]

    def h_CCID(self, op, a):
        if not self.st['sim']: raise Err(10)
        return ['#CCID: %s' % self.st['iccid']]

    def p_CPIN(self, op, a):
        if not self.st['sim']: raise Err(10)
        if op == '?': return ['+CPIN: %s' % self.pin_state]
        code = unq(a[0])
        if self.pin_state == 'SIM PUK' and code == self.st['puk'] and len(a) > 1: self.st['pin'], self.pin_state = unq(a[1]), 'READY'
        elif self.pin_state == 'SIM PIN' and code == self.st['pin']: self.pin_state, self.t_reg = 'READY', time.time()
        elif self.pin_state == 'READY': raise Err(3)
        else:
            self.pin_tries -= 1
            if self.pin_tries <= 0: self.pin_state = 'SIM PUK'
            raise Err(16)
        self.pin_tries = 3
        return []

    def p_CPINC(self, op, a):
        if not self.st['sim']: raise Err(10)
        return ['+CPINC: %d,10' % max(self.pin_tries, 0)]

    def reserve(self):                                   # the SIM's message reserve record (EF 6F45), with its CRC
        self.need_sim()
        if not self.st['reserve']: return None
        res, upd, tot = (int(x) for x in self.st['reserve'].split(','))
        crc = crc8408(bytes([res & 255, res >> 8, upd & 255, upd >> 8]) + self.st['imsi'][::-1].encode())
        return (0xFFFE if crc == 0xFFFF else crc), res, upd, tot

    def p_WCBM(self, op, a): r = self.reserve(); return ['+WCBM: "%s"' % (','.join(map(str, r)) if r else '')]

    def p_CRSM(self, op, a):
        r = self.reserve()
        return ['+CRSM: 144,0,%04X%04X%04X%04X' % r if a[:2] == ['176', '28485'] and r else '+CRSM: 106,130']

    def p_CSCA(self, op, a):
        self.need_sim(sms=True)
        if op == '=': self.st['csca'] = unq(a[0]); return []
        if not self.st['csca']: raise Err(330, True)
        return ['+CSCA: "%s",%d' % (self.st['csca'], 145 if self.st['csca'].startswith('+') else 129)]

    def p_CGCLASS(self, op, a):
        if op == '=': self.cgclass = unq(a[0]); return []
        return ['+CGCLASS: "%s"' % self.cgclass]

    # ---------------------------------------------------------------- access technology and bands
    def p_WS46(self, op, a):
        if self.make != 'Telit': raise Err()
        if op == '=?': return ['+WS46: (%s)' % ','.join(map(str, self.radios))]
        if op == '?': return ['+WS46: %d' % self.ws46]
        if int(a[0]) not in self.radios: raise Err(4)
        self.ws46, self.t_reg = int(a[0]), time.time()
        return []

    def h_WS46(self, op, a):                             # LTE-M / NB-IoT choice (ME910)
        if self.lte != 8: raise Err()
        if op == '=?': return ['#WS46: (0-3)']
        if op == '?': return ['#WS46: %d' % self.iws46]
        if a[0] not in ('0', '1', '2', '3'): raise Err(4)
        self.iws46, self.t_reg = int(a[0]), time.time()
        return []

    def h_BND(self, op, a):                              # 2G choice, 3G choice, LTE mask, 0, LTE mask of bands 65..96
        g3 = self.g3 is not None
        if op == '=?':                                   # masks after a dash, as TerminalForm.GetSupportedBands reads them
            return ['#BND: (0-5),(%s)' % ('0-7' if g3 else '0') + (',1-%d' % self.ok4 if self.ok4 else '') +
                    (',(0),1-%d' % self.ok4x if self.ok4x else '')]
        if op == '?':
            return ['#BND: %d,%d' % (self.bnd2g, self.bnd3g if g3 else 0) + (',%d' % self.bnd4g if self.ok4 else '') +
                    (',0,%d' % self.bnd4gx if self.ok4x else '')]
        v = [int(s or 0) for s in a] + [0] * 5
        if v[0] > 5 or v[1] > (7 if g3 else 0) or v[2] & ~self.ok4 or v[4] & ~self.ok4x or (len(a) > 2 and not v[2]): raise Err(4)
        self.bnd2g, self.bnd3g, self.t_reg = v[0], v[1], time.time()
        if len(a) > 2: self.bnd4g = v[2]
        if len(a) > 4: self.bnd4gx = v[4]
        return []

    def p_WWSM(self, op, a):                             # Sierra: 0 2G, 1 3G, 2,p both (p 0 auto, 1 2G, 2 3G preferred)
        if self.wwsm is None: raise Err(3)
        if op == '?': return ['+WWSM: %s' % ','.join(map(str, self.wwsm if self.wwsm[0] == 2 else self.wwsm[:1]))]
        m = (int(a[0]), int(a[1]) if len(a) > 1 else 0)
        if m[0] > 2 or m[1] > 2: raise Err(4)
        self.wwsm, self.t_reg = m, time.time()
        return []

    def p_WMBS(self, op, a):
        if op == '=?': return ['+WMBS: (0-7),(0-1)']
        if op == '?': return ['+WMBS: %d,0' % self.bnd2g]
        if not a[0].isdigit() or int(a[0]) > 7: raise Err(4)
        self.bnd2g, self.t_reg = int(a[0]), time.time()
        return []

    def p_WUBS(self, op, a):
        if not self.g3: raise Err(3)
        if op == '?': return ['+WUBS: "%03X"' % self.bnd3g]
        v = int(unq(a[0]), 16)
        if v & ~self.g3 or not v: raise Err(4)
        self.bnd3g, self.t_reg = v, time.time()
        return []

    # ---------------------------------------------------------------- cell information, supply
    def x_PCVOLT(self, op, a): return ['Voltage: power supply voltage: %d mV' % round(self.st['supply'] * 1000)]
    def h_CBC(self, op, a): return ['#CBC: 0,%d' % round(self.st['supply'] * 100)]

    def p_CCED(self, op, a):                             # Sierra, 2G: serving cell (13 fields), 6 neighbours (7), TA
        c = self.serving()
        if c is None or c[1] != 0: raise Err(30)
        f = lambda x: [x[0][:3], x[0][3:], '%04x' % x[4], '%04x' % x[5], str(x[7]), str(x[3]), str(x[6] + 110)]
        s = f(c) + [str(c[6] + 110)] * 2 + ['0'] * 4
        if a[1:2] == ['3']:
            nb = [x for x in CELLS if x[1] == 0 and x != c][:6]
            s += sum((f(nb[n]) if n < len(nb) else [''] * 7 for n in range(6)), []) + ['0']
        return ['+CCED: ' + ','.join(s)]

    def moni(self, zip_):                                # Telit #MONI (all cells after #MONI=7), #MONIZIP (serving, =0)
        c = self.serving()
        if c is None: return ['#MONIZIP: ' if zip_ else '#MONI: Not registered']
        if zip_:
            f = {0: (c[0], c[7], 0, '%04X' % c[4], '%04X' % c[5], c[3], c[6], 0),
                 2: (c[0], c[7], c[6] - 5, '%04X' % c[4], '%07X' % c[5], -5, c[3], c[6], 128, 0),
                 7: (c[0], c[6] - 25, -10, '%04X' % c[4], '%07X' % c[5], c[3], c[6], 128)}[c[1]]
            return ['#MONIZIP: ' + ','.join(map(str, f))] if self.monisel == 0 else []
        out = []
        for x in [c] + ([y for y in CELLS if y[1] == c[1] and y != c] if self.monisel == 7 else []):
            head = OPERATORS.get(x[0], (x[0],))[0] if x is c else 'Cc:%s Nc:%s' % (x[0][:3], x[0][3:])
            f = {0: 'BSIC:%d RxQual:0 LAC:%04X Id:%04X ARFCN:%d PWR:%ddbm' % (x[7], x[4], x[5], x[3], x[6]),
                 2: 'PSC:%d RSCP:%d LAC:%04X Id:%07X EcIo:-5.0 UARFCN:%d PWR:%ddbm' % (x[7], x[6] - 5, x[4], x[5], x[3], x[6]),
                 7: 'RSRP:%d RSRQ:-10 TAC:%04X Id:%07X EARFCN:%d PWR:%ddbm' % (x[6] - 25, x[4], x[5], x[3], x[6])}[x[1]]
            out.append('#MONI: %s %s' % (head, f))
        return out

    def h_MONI(self, op, a):
        if op == '=': self.monisel = int(a[0]); return []
        return self.moni(False)

    def h_MONIZIP(self, op, a):
        if op == '=': self.monisel = int(a[0]); return []
        return self.moni(True)

    # ---------------------------------------------------------------- data bearer (the APN test)
    def apn_check(self, apn, user, pwd):
        if self.reg(True) not in (1, 5): return 'noservice'
        if apn not in APNS: return 'apn'
        u, p = APNS[apn]
        return 'auth' if u and (user, pwd) != (u, p) else ''

    def p_WIPCFG(self, op, a): self.wip = a[0] == '1'; return []

    def p_WIPBR(self, op, a):                            # Sierra bearer 6 (GPRS): 1 open, 2 set, 4 start, 5 stop, 0 close
        if not self.wip: raise Err(3)
        a = [unq(x) for x in a]
        if a[0] == '2': self.bearer[a[2]] = a[3] if len(a) > 3 else ''
        elif a[0] == '0': self.bearer = {}
        elif a[0] == '4':
            r = self.apn_check(self.bearer.get('11', ''), self.bearer.get('0', ''), self.bearer.get('1', ''))
            self.later(1.5, lambda: self.send(self.final(Err(814 if r == 'auth' else 812) if r else None)))
            return None
        return []

    def p_CGDCONT(self, op, a):
        if op == '?': return ['+CGDCONT: %s,"IP","%s"' % kv for kv in sorted(self.ctx.items())]
        self.ctx[unq(a[0])] = unq(a[2]) if len(a) > 2 else ''
        return []

    def h_SGACT(self, op, a):                            # Telit context activation with user name and password
        if op == '?': return ['#SGACT: 1,%d' % self.active]
        a = [unq(x) for x in a] + ['', '']
        if a[1] == '0': self.active = False; return []
        if self.active: raise Err(553)
        r = self.apn_check(self.ctx.get(a[0], ''), a[2], a[3])
        if r == 'noservice': raise Err(30)
        self.active = not r
        ip = '\r\n#SGACT: 10.64.%d.%d\r\n' % (int(self.st['imsi'][-4:-2]), int(self.st['imsi'][-2:]))
        self.later(1.5, lambda: self.send(self.final(Err(149 if r == 'auth' else 555)) if r else ip + self.final()))
        return None

    # ---------------------------------------------------------------- SMS, PDU mode
    def p_CMGS(self, op, a):
        self.need_sim(sms=True)
        self.pdu_len, self.mode, self.line = int(a[0]), 'pdu', ''
        self.send('\r\n> ')

    def submit(self, pdu):                               # an SMS-SUBMIT has come: send it
        try:
            b = bytes.fromhex(pdu)
            i = 1 + b[0]
            nd, toa = b[i + 2], b[i + 3]
            da = ('+' if toa == 0x91 else '') + semi(b[i + 4:i + 4 + (nd + 1) // 2].hex().upper())[:nd]
            assert len(b) - 1 - b[0] == self.pdu_len
        except (ValueError, IndexError, AssertionError): return self.send(self.final(Err(304, True)))
        if self.reg(False) not in (1, 5): return self.send(self.final(Err(331, True)))
        self.mr = (self.mr + 1) & 255
        self.send('\r\n+CMGS: %d\r\n' % self.mr + self.final())
        if digits(da) in map(digits, NUMBER_SERVICE):
            self.later(4, lambda: self.deliver(NUMBER_SERVICE[0], 'Your number is: ' + self.st['msisdn']))
        elif digits(da) == digits(self.st['msisdn']):
            self.later(4, lambda: self.deliver(self.st['msisdn'], 'Message of %d octets' % (len(pdu) // 2)))

    def deliver(self, sender, text):                     # an SMS-DELIVER arrives from the network
        oa = '%02X%s%s' % (len(digits(sender)), '91' if sender.startswith('+') else '81', semi(digits(sender)))
        tpdu = '04' + oa + '0000' + semi(time.strftime('%y%m%d%H%M%S')) + '00' + pack7(text)
        smsc = '91' + semi(digits(self.st['csca']))
        pdu = '%02X' % (len(smsc) // 2) + smsc + tpdu
        idx = next(i for i in range(1, 100) if i not in self.sms)
        mt = (self.settings.get('+CNMI', '') + ',0').split(',')[1]
        if mt == '2': return self.send('\r\n+CMT: ,%d\r\n%s\r\n' % (len(tpdu) // 2, pdu))
        self.sms[idx] = [0, pdu]
        if mt == '1': self.send('\r\n+CMTI: "SM",%d\r\n' % idx)

    def p_CMGL(self, op, a):                             # 0 unread, 1 read, 4 all; listing marks them read
        self.need_sim(sms=True)
        out = []
        for i, m in sorted(self.sms.items()):
            if (int(a[0]) if a else 0) in (4, m[0]):
                out += ['+CMGL: %d,%d,,%d' % (i, m[0], len(m[1]) // 2 - 1 - int(m[1][:2], 16)), m[1]]
                m[0] = 1 if m[0] == 0 else m[0]
        return out

    def p_CMGD(self, op, a):
        self.need_sim(sms=True)
        if self.sms.pop(int(a[0]), None) is None: raise Err(321, True)
        return []

    # ---------------------------------------------------------------- Sierra Open AT application, WITS key, DWL
    def p_WOPEN(self, op, a):
        if op == '=': self.wopen = int(a[0]); return []
        return ['+WOPEN: %d' % self.wopen]

    def p_WITS(self, op, a):
        if not self.st['wits'] or not self.wopen: raise Err(3)
        return ['+WITS: ' + self.st['wits']]

    def p_DNPKEY(self, op, a):                           # ? 3 key / 5 none; =0 2; =1 1 set / 3 exists / 4 bad; =2 6 / 7 / 5 / 4
        if not self.st['wits'] or not self.wopen: raise Err()
        k = unq(a[1]) if len(a) > 1 else ''
        good = re.fullmatch(r'[0-9A-Fa-f]{32}', k) is not None
        if op == '?': n = 3 if self.key else 5
        elif a[0] == '0': self.key, n = '', 2
        elif a[0] == '1':
            n = 3 if self.key else 1 if good else 4
            if n == 1: self.key = k.upper()
        else: n = 4 if not good else 5 if not self.key else 6 if k.upper() == self.key else 7
        return ['+DNPKEY: %d' % n]

    def p_WDWL(self, op, a):                             # +WDWL: 0, then XMODEM (checksum) receiver
        self.mode, self.xbuf, self.xblock, self.xdata, self.xnaks = 'xmodem', b'', 1, b'', 0
        self.send('\r\n+WDWL: 0\r\n')
        self.later(1, self.x_nak)

    def x_nak(self):                                     # NAK every 3 s until the sender starts (10 tries)
        if self.mode == 'xmodem' and self.xblock == 1 and not self.xbuf:
            self.xnaks += 1
            if self.xnaks > 10: self.mode = 'modem'; return self.log('DWL', 'no sender')
            self.send(bytes([NAK]))
            self.later(3, self.x_nak)

    def rx_xmodem(self, b):
        if not self.xbuf and b in (EOT, CAN):
            self.mode = 'modem'
            if b == EOT: self.send(bytes([ACK])); self.log('DWL received', '%d bytes, sum %04X' % (len(self.xdata), sum(self.xdata) & 0xFFFF))
            return
        if not self.xbuf and b != SOH: return            # line noise between blocks
        self.xbuf += bytes([b])
        if len(self.xbuf) < 132: return
        blk, nblk, data, chk, self.xbuf = self.xbuf[1], self.xbuf[2], self.xbuf[3:131], self.xbuf[131], b''
        if blk + nblk != 255 or sum(data) & 255 != chk or blk not in (self.xblock & 255, (self.xblock - 1) & 255):
            return self.send(bytes([NAK]))
        if blk == self.xblock & 255: self.xdata, self.xblock = self.xdata + data, self.xblock + 1
        self.send(bytes([ACK]))                          # a repeated block is acknowledged again


def main():
    ap = argparse.ArgumentParser(description='Stand-in for a logger GSM modem (DrameNex terminal).')
    ap.add_argument('device')
    ap.add_argument('--password', default='')
    ap.add_argument('--pc', help="the PC's end of the pty pair, to read the bit rate it is set to")
    ap.add_argument('--set', action='append', default=[], metavar='KEY=VALUE')
    args = ap.parse_args()
    st = dict(STATE, password=args.password)
    for kv in args.set:
        k, v = kv.split('=', 1)
        if k not in st: sys.exit('unknown state field ' + k)
        st[k] = type(st[k])(v)
    if st['model'] not in MODELS: sys.exit('model must be one of ' + ', '.join(MODELS))
    fd = os.open(args.device, os.O_RDWR | os.O_NOCTTY | os.O_NONBLOCK)
    tty.setraw(fd)
    stub = Stub(fd, os.open(args.pc, os.O_RDWR | os.O_NOCTTY | os.O_NONBLOCK) if args.pc else None, st)
    sys.stderr.write('loggermodem: %s logger %s, modem %s, on %s\n' % (st['logger'], st['version'], st['model'], args.device))
    while True:
        if select.select([fd], [], [], 0.02)[0]:
            try: data = os.read(fd, 4096)
            except BlockingIOError: data = b''
            if data: stub.receive(data)
        stub.tick()


if __name__ == '__main__':
    main()
