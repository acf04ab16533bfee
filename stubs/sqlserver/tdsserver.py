#!/usr/bin/env python3
# Stand-in for SQL Server: a small TDS server on 127.0.0.1 for the System.Data.SqlClient of Mono.
# It answers pre-login (no encryption), login, SQL batches, RPCs (sp_executesql and procedures by name,
# with output parameters), transaction manager requests and attention, and hands the work to SQLite
# (tsql.py; one file per database under the data folder).
#   python3 tdsserver.py --port N --data DIR [--database NAME --schema FILE]
# With --schema, a new database NAME is created and the script (batches separated by GO lines) applied
# before the server listens; a script that fails stops the server with the error.
import argparse
import datetime
import decimal
import os
import re
import socket
import struct
import sys
import threading

sys.path.insert(0, os.path.dirname(os.path.abspath(__file__)))
import tsql  # noqa: E402
from tsql import TSqlError  # noqa: E402

# Chinese_PRC_CI_AS: LCID 0x0804, ignore case/kana/width; varchar travels as GBK
COLLATION = struct.pack('<IB', 0x0804 | (0xD << 20), 0)
VARCHAR_CODEC = 'gbk'
PACKET = 4096
LOG = os.environ.get('SQLSTANDIN_LOG')  # a file that gets every batch, RPC and error when set


def log(text):
    if LOG:
        with open(LOG, 'a', encoding='utf-8') as f:
            f.write(text.rstrip() + '\n')


def b_varchar(s):
    b = s.encode('utf-16-le')
    return struct.pack('<B', len(s)) + b


def us_varchar(s):
    b = s.encode('utf-16-le')
    return struct.pack('<H', len(b) // 2) + b


class Reader(object):
    def __init__(self, data, pos=0):
        self.d, self.p = data, pos

    def take(self, n):
        if self.p + n > len(self.d):
            raise TSqlError('Malformed TDS request')
        b = self.d[self.p:self.p + n]
        self.p += n
        return b

    def u8(self):
        return self.take(1)[0]

    def u16(self):
        return struct.unpack('<H', self.take(2))[0]

    def u32(self):
        return struct.unpack('<I', self.take(4))[0]

    def more(self):
        return self.p < len(self.d)

    def b_varchar(self):
        return self.take(self.u8() * 2).decode('utf-16-le')

    def us_varchar(self):
        return self.take(self.u16() * 2).decode('utf-16-le')

    def plp(self):
        total = struct.unpack('<Q', self.take(8))[0]
        if total == 0xFFFFFFFFFFFFFFFF:
            return None
        parts = []
        while True:
            n = self.u32()
            if n == 0:
                break
            parts.append(self.take(n))
        return b''.join(parts)


def money_from(b):
    hi, lo = struct.unpack('<iI', b)
    return decimal.Decimal((hi << 32) | lo) / 10000 if len(b) == 8 else None


def read_type_info(r):
    t = r.u8()
    info = {'type': t}
    fixed = {0x30: 1, 0x32: 1, 0x34: 2, 0x38: 4, 0x3A: 4, 0x3B: 4, 0x3C: 8, 0x3D: 8, 0x3E: 8, 0x7A: 4, 0x7F: 8, 0x1F: 0}
    if t in fixed:
        info['fixed'] = fixed[t]
    elif t in (0x26, 0x68, 0x6D, 0x6E, 0x6F, 0x24):
        info['max'] = r.u8()
    elif t in (0x6A, 0x6C):
        info['max'] = r.u8()
        info['prec'] = r.u8()
        info['scale'] = r.u8()
    elif t == 0x28:
        pass
    elif t in (0x29, 0x2A, 0x2B):
        info['scale'] = r.u8()
    elif t in (0xA7, 0xAF, 0xE7, 0xEF):
        info['max'] = r.u16()
        info['collation'] = r.take(5)
    elif t in (0xA5, 0xAD):
        info['max'] = r.u16()
    elif t in (0x23, 0x63):
        info['max'] = r.u32()
        info['collation'] = r.take(5)
    elif t == 0x22:
        info['max'] = r.u32()
    else:
        raise TSqlError('Parameter type 0x%02X is not supported by the stand-in' % t)
    return info


def days_to_date(days):
    return datetime.datetime(1900, 1, 1) + datetime.timedelta(days=days)


def read_value(r, info):
    t = info['type']
    if 'fixed' in info:
        n = info['fixed']
        b = r.take(n)
    elif t in (0x26, 0x68, 0x6D, 0x6E, 0x6F, 0x24, 0x6A, 0x6C, 0x28, 0x29, 0x2A, 0x2B):
        n = r.u8()
        if n == 0:
            return None
        b = r.take(n)
    elif t in (0xA7, 0xAF, 0xE7, 0xEF, 0xA5, 0xAD):
        if info['max'] == 0xFFFF:
            b = r.plp()
        else:
            n = r.u16()
            b = None if n == 0xFFFF else r.take(n)
        if b is None:
            return None
    elif t in (0x23, 0x63, 0x22):
        n = r.u32()
        if n == 0xFFFFFFFF:
            return None
        b = r.take(n)
    else:
        raise TSqlError('Parameter type 0x%02X is not supported by the stand-in' % t)
    if t in (0x30, 0x34, 0x38, 0x7F, 0x26):
        return int.from_bytes(b, 'little', signed=(len(b) > 1))
    if t in (0x32, 0x68):
        return 1 if b[0] else 0
    if t in (0x3B, 0x3E, 0x6D):
        return struct.unpack('<f' if len(b) == 4 else '<d', b)[0]
    if t in (0x3C, 0x7A, 0x6E):
        return float(money_from(b) if len(b) == 8 else decimal.Decimal(struct.unpack('<i', b)[0]) / 10000)
    if t in (0x3D, 0x3A, 0x6F):
        if len(b) == 8:
            days, ticks = struct.unpack('<iI', b)
            d = days_to_date(days) + datetime.timedelta(milliseconds=round(ticks * 10 / 3))
        else:
            days, mins = struct.unpack('<HH', b)
            d = days_to_date(days) + datetime.timedelta(minutes=mins)
        return tsql.format_datetime(d)
    if t in (0x6A, 0x6C):
        v = decimal.Decimal(int.from_bytes(b[1:], 'little')).scaleb(-info['scale'])
        return float(v if b[0] else -v)
    if t in (0x28, 0x2A, 0x29, 0x2B):
        tb = {0x28: 0, 0x29: len(b), 0x2A: len(b) - 3, 0x2B: len(b) - 5}[t]
        ticks = int.from_bytes(b[:tb], 'little') if tb else 0
        d = datetime.datetime(1, 1, 1)
        if t != 0x29:
            d += datetime.timedelta(days=int.from_bytes(b[tb:tb + 3], 'little'))
        d += datetime.timedelta(microseconds=ticks * 10 ** 6 // 10 ** info.get('scale', 7))
        return tsql.format_datetime(d)
    if t == 0x24:
        return str(__import__('uuid').UUID(bytes_le=bytes(b))).upper()
    if t in (0xE7, 0xEF, 0x63):
        return b.decode('utf-16-le')
    if t in (0xA7, 0xAF, 0x23):
        return b.decode(VARCHAR_CODEC, errors='replace')
    return bytes(b)


PARAM_DECL = {0x30: 'tinyint', 0x32: 'bit', 0x34: 'smallint', 0x38: 'int', 0x7F: 'bigint', 0x3B: 'real', 0x3E: 'float',
              0x3C: 'money', 0x7A: 'smallmoney', 0x3D: 'datetime', 0x3A: 'smalldatetime', 0x68: 'bit', 0x6D: 'float',
              0x6E: 'money', 0x6F: 'datetime', 0x6A: 'decimal', 0x6C: 'numeric', 0xA7: 'varchar', 0xAF: 'char',
              0xE7: 'nvarchar', 0xEF: 'nchar', 0xA5: 'varbinary', 0xAD: 'binary', 0x23: 'text', 0x63: 'ntext',
              0x22: 'image', 0x28: 'date', 0x2A: 'datetime2', 0x24: 'uniqueidentifier'}


# ---------------------------------------------------------------- result encoding

def col_meta(name, typ, values):
    """TYPE_INFO bytes for a result column of T-SQL type typ and an encoder for its values."""
    t = tsql.base_type(typ)
    if t in ('int', 'integer', 'smallint', 'tinyint', 'bigint'):
        n = {'bigint': 8, 'smallint': 2, 'tinyint': 1}.get(t, 4)
        if n == 4 and any(isinstance(v, int) and not -2 ** 31 <= v < 2 ** 31 for v in values):
            n = 8
        fmt = {1: '<B', 2: '<h', 4: '<i', 8: '<q'}[n]
        return bytes([0x26, n]), lambda v: bytes([n]) + struct.pack(fmt, int(float(v)))
    if t == 'bit':
        return bytes([0x68, 1]), lambda v: bytes([1, 1 if int(float(v)) else 0])
    if t in ('money', 'smallmoney'):
        def money(v):
            m = int((decimal.Decimal(str(v)) * 10000).to_integral_value(decimal.ROUND_HALF_UP))
            return bytes([8]) + struct.pack('<iI', m >> 32, m & 0xFFFFFFFF)
        return bytes([0x6E, 8]), money
    if t in ('decimal', 'numeric'):
        scale = 0
        for v in values:
            e = -decimal.Decimal(repr(float(v)) if not isinstance(v, int) else v).normalize().as_tuple().exponent
            scale = max(scale, min(e, 10))

        def dec(v):
            m = int((decimal.Decimal(repr(float(v)) if not isinstance(v, int) else v).scaleb(scale)).to_integral_value(decimal.ROUND_HALF_UP))
            return bytes([17, 1 if m >= 0 else 0]) + abs(m).to_bytes(16, 'little')
        return bytes([0x6A, 17, 38, scale]), dec
    if t in ('float', 'real'):
        return bytes([0x6D, 8]), lambda v: bytes([8]) + struct.pack('<d', float(v))
    if t in ('datetime', 'smalldatetime', 'date'):
        def dt(v):
            d = tsql.parse_datetime(v)
            delta = d - datetime.datetime(1900, 1, 1)
            ticks = round((delta.seconds * 1000 + delta.microseconds / 1000.0) * 0.3)
            return bytes([8]) + struct.pack('<iI', delta.days, ticks)
        return bytes([0x6F, 8]), dt
    if t in tsql.BIN_TYPES:
        if all(len(v) <= 8000 for v in values):
            return bytes([0xA5]) + struct.pack('<H', 8000), lambda v: struct.pack('<H', len(v)) + bytes(v)
        return bytes([0xA5]) + struct.pack('<H', 0xFFFF), plp
    # strings (and anything else) as nvarchar
    texts = [v if isinstance(v, str) else tsql.format_number(v) if isinstance(v, (int, float)) else str(v) for v in values]
    if all(len(s) <= 4000 for s in texts):
        return bytes([0xE7]) + struct.pack('<H', 8000) + COLLATION, lambda v: us_bytes(to_text(v))
    return bytes([0xE7]) + struct.pack('<H', 0xFFFF) + COLLATION, lambda v: plp(to_text(v).encode('utf-16-le'))


def to_text(v):
    if isinstance(v, str):
        return v
    if isinstance(v, (int, float)):
        return tsql.format_number(v)
    if isinstance(v, bytes):
        return v.decode('utf-8', errors='replace')
    return str(v)


def us_bytes(s):
    b = s.encode('utf-16-le')
    return struct.pack('<H', len(b)) + b


def plp(b):
    return struct.pack('<Q', len(b)) + (struct.pack('<I', len(b)) + bytes(b) if b else b'') + struct.pack('<I', 0)


def null_of(meta):
    t = meta[0]
    if t == 0xE7 or t == 0xA5:
        return b'\xff' * (8 if meta[1:3] == b'\xff\xff' else 2)
    return b'\x00'


class Out(object):
    """Collects the tokens of one response."""

    def __init__(self):
        self.buf = bytearray()
        self.had_error = False

    def result(self, cols, rows):
        metas = []
        buf = bytearray(struct.pack('<BH', 0x81, len(cols)))
        for i, (name, typ) in enumerate(cols):
            values = [r[i] for r in rows if r[i] is not None]
            try:
                meta, enc = col_meta(name, typ, values)
            except (ValueError, TypeError, decimal.InvalidOperation) as e:
                raise TSqlError('Column %s: value not of its type %s (%s)' % (name, typ, e))
            metas.append((meta, enc))
            buf += struct.pack('<IH', 0, 0x0001 | 0x0008) + meta + b_varchar(name or '')
        for r in rows:
            buf.append(0xD1)
            for (meta, enc), v in zip(metas, r):
                try:
                    buf += null_of(meta) if v is None else enc(v)
                except (ValueError, TypeError, decimal.InvalidOperation, TSqlError) as e:
                    raise TSqlError('Value %r can not be read as the column type (%s)' % (v, e))
        self.buf += buf

    def done(self, count, cmd, inproc, status=0):
        token = 0xFF if inproc else 0xFD
        if count is not None:
            status |= 0x10
        self.buf += struct.pack('<BHHQ', token, status | 0x01, cmd, count or 0)

    def message(self, text, number=0, severity=0, token=0xAB):
        body = struct.pack('<iBB', number, 1, severity) + us_varchar(text) + b_varchar('STANDIN') + b_varchar('') + struct.pack('<i', 1)
        self.buf += struct.pack('<BH', token, len(body)) + body

    def error(self, e):
        self.had_error = True
        self.message(str(e), getattr(e, 'number', 50000), max(getattr(e, 'severity', 16), 11), 0xAA)

    def envchange(self, typ, new, old):
        body = bytes([typ]) + new + old
        self.buf += struct.pack('<BH', 0xE3, len(body)) + body

    def finish(self, status=0, cmd=0):
        """The final DONE: clears DONE_MORE of the last DONE token if it ends the buffer."""
        self.buf += struct.pack('<BHHQ', 0xFD, status | (0x02 if self.had_error else 0), cmd, 0)
        return bytes(self.buf)


# ---------------------------------------------------------------- connection

class Connection(threading.Thread):
    def __init__(self, server, sock):
        threading.Thread.__init__(self, daemon=True)
        self.server, self.sock = server, sock
        self.session = None
        self.txn_id = 0

    def recv_exact(self, n):
        b = bytearray()
        while len(b) < n:
            chunk = self.sock.recv(n - len(b))
            if not chunk:
                raise EOFError()
            b += chunk
        return bytes(b)

    def read_message(self):
        data = bytearray()
        while True:
            typ, status, length = struct.unpack('>BBH', self.recv_exact(4))
            self.recv_exact(4)
            data += self.recv_exact(length - 8)
            if status & 0x08:
                self.reset = True
            if status & 0x01:
                return typ, bytes(data)

    def send(self, typ, payload):
        size = PACKET - 8
        chunks = [payload[i:i + size] for i in range(0, len(payload), size)] or [b'']
        out = bytearray()
        for k, c in enumerate(chunks):
            out += struct.pack('>BBHHBB', typ, 1 if k == len(chunks) - 1 else 0, len(c) + 8, 0, (k + 1) & 0xFF, 0) + c
        self.sock.sendall(bytes(out))

    def run(self):
        try:
            while True:
                self.reset = False
                typ, data = self.read_message()
                if typ == 0x12:
                    self.prelogin()
                elif typ == 0x10:
                    self.login(data)
                elif typ == 0x06:
                    out = Out()
                    self.send(0x04, out.finish(0x20))
                else:
                    if self.reset and self.session is not None:
                        self.session.reset()
                    self.request(typ, data)
        except (EOFError, ConnectionError, OSError):
            pass
        finally:
            if self.session is not None:
                try:
                    self.session.close()
                except Exception:
                    pass
            self.sock.close()

    def prelogin(self):
        opts = [(0x00, bytes([15, 0, 0x07, 0xD0, 0, 0])), (0x01, bytes([0x02])), (0x02, b'\x00'),
                (0x03, struct.pack('>I', 0)), (0x04, b'\x00')]
        head = 5 * len(opts) + 1
        body, tab = b'', b''
        for tok, val in opts:
            tab += struct.pack('>BHH', tok, head + len(body), len(val))
            body += val
        self.send(0x04, tab + b'\xff' + body)

    def login(self, data):
        def field(off):
            ib, cch = struct.unpack_from('<HH', data, off)
            return data[ib:ib + cch * 2].decode('utf-16-le')
        database = field(68) or 'master'
        out = Out()
        try:
            self.session = tsql.Session(self.server, database)
            self.session.db_changed = False
        except TSqlError as e:
            out.message('Login failed: ' + str(e), e.number, 14, 0xAA)
            self.send(0x04, out.finish(0x02))
            return
        out.envchange(1, b_varchar(self.session.db.name), b_varchar('master'))
        out.envchange(7, bytes([5]) + COLLATION, b'\x00')
        out.envchange(2, b_varchar('us_english'), b_varchar(''))
        out.envchange(4, b_varchar(str(PACKET)), b_varchar(str(PACKET)))
        prog = 'Microsoft SQL Server'
        body = bytes([1]) + bytes([0x74, 0x00, 0x00, 0x04]) + b_varchar(prog) + bytes([15, 0, 0x07, 0xD0])
        out.buf += struct.pack('<BH', 0xAD, len(body)) + body
        self.send(0x04, out.finish())

    def request(self, typ, data):
        out = Out()
        status = 0
        try:
            r = Reader(data)
            if typ in (0x01, 0x03, 0x0E) and len(data) >= 4:
                total = struct.unpack_from('<I', data, 0)[0]
                if 4 <= total <= len(data) and total >= 4:
                    r.p = total
            if typ == 0x01:
                text = r.d[r.p:].decode('utf-16-le')
                log('batch: ' + text)
                self.session.run_batch(text, out)
            elif typ == 0x03:
                self.rpc(r, out)
            elif typ == 0x0E:
                self.transaction(r, out)
            else:
                raise TSqlError('TDS message type 0x%02X is not supported by the stand-in' % typ)
        except TSqlError as e:
            out.error(e)
            sys.stderr.write('error: %s\n' % e)
            log('ERROR: %s' % e)
        except Exception as e:  # a fault of the stand-in itself reaches the client as an error too
            out.error(TSqlError('stand-in failure: %s: %s' % (type(e).__name__, e)))
            import traceback
            traceback.print_exc()
        if self.session is not None and self.session.db_changed:
            self.session.db_changed = False
            out.envchange(1, b_varchar(self.session.db.name), b_varchar(''))
        self.send(0x04, out.finish(status))

    def transaction(self, r, out):
        req = r.u16()
        tid = struct.pack('<Q', self.txn_id)
        if req == 5:
            self.session.begin()
            self.txn_id += 1
            out.envchange(8, bytes([8]) + struct.pack('<Q', self.txn_id), b'\x00')
        elif req == 7:
            self.session.commit()
            out.envchange(9, b'\x00', bytes([8]) + tid)
        elif req == 8:
            if self.session.trancount:
                self.session.rollback()
            out.envchange(10, b'\x00', bytes([8]) + tid)
        else:
            raise TSqlError('Transaction manager request %d is not supported by the stand-in' % req)

    def rpc(self, r, out):
        while r.more():
            n = r.u16()
            if n == 0xFFFF:
                procid = r.u16()
                name = {10: 'sp_executesql'}.get(procid)
                if name is None:
                    raise TSqlError('RPC procedure id %d is not supported by the stand-in' % procid)
            else:
                name = r.take(n * 2).decode('utf-16-le')
            r.u16()
            params = []
            while r.more() and r.d[r.p] not in (0x80, 0xFF, 0xFE):
                pname = r.b_varchar()
                flags = r.u8()
                info = read_type_info(r)
                value = read_value(r, info)
                params.append((pname, value, bool(flags & 1), info))
            if r.more():
                r.u8()
            log('rpc %s: %r' % (name, [(p[0], p[1] if not isinstance(p[1], bytes) else '<%d bytes>' % len(p[1])) for p in params]))
            self.call(name, params, out)

    def call(self, name, params, out):
        s = self.session
        s.load_functions()
        bare = re.sub(r'^\[?dbo\]?\.', '', name.strip(), flags=re.I).strip('[]')
        if bare.lower() == 'sp_executesql':
            outputs = s.sp_executesql(params[0][1], params[1][1] if len(params) > 1 else '',
                                      [(p[0], p[1], p[2]) for p in params[2:]], out)
            status = 0
            ordered = [(k + 2, p) for k, p in enumerate(params[2:]) if p[2]]
            values = dict((p[0].lstrip('@').lower(), outputs.get(p[0].lstrip('@').lower())) for k, p in ordered)
        else:
            status, outputs = s.call_procedure(bare, [(p[0] or None, p[1], p[2]) for p in params], out)
            m = s.find_module(bare)
            ordered = [(k, p) for k, p in enumerate(params) if p[2]]
            values = {}
            for k, p in ordered:
                pname = p[0].lstrip('@').lower() if p[0] else m.params[k][0]
                values[p[0].lstrip('@').lower() if p[0] else pname] = outputs.get(pname)
        out.buf += struct.pack('<Bi', 0x79, status)
        for k, p in ordered:
            pname = p[0].lstrip('@').lower() if p[0] else ''
            v = values.get(pname)
            typ = PARAM_DECL.get(p[3]['type'], 'nvarchar')
            if typ in ('varchar', 'char', 'text', 'ntext', 'nchar', 'uniqueidentifier'):
                typ = 'nvarchar'
            meta, enc = col_meta(pname, typ, [v] if v is not None else [])
            if typ == 'nvarchar':
                meta, enc = bytes([0xE7]) + struct.pack('<H', 8000) + COLLATION, lambda v: us_bytes(to_text(v))
            body = struct.pack('<H', k) + b_varchar(p[0] or '') + bytes([1]) + struct.pack('<IH', 0, 0x0001) + meta
            body += null_of(meta) if v is None else enc(v)
            out.buf += bytes([0xAC]) + body
        out.buf += struct.pack('<BHHQ', 0xFE, 0x01, 0xE0, 0)


# ---------------------------------------------------------------- main

def split_batches(text):
    return [b for b in re.split(r'^\s*GO\s*;?\s*$', text, flags=re.I | re.M) if b.strip()]


def apply_schema(server, database, schema):
    db = server.database(database, create=True)
    if not db.new:
        return
    with open(schema, 'rb') as f:
        raw = f.read()
    text = raw.decode('utf-8-sig') if not raw.startswith(b'\xff\xfe') else raw.decode('utf-16')
    session = tsql.Session(server, database)
    try:
        for batch in split_batches(text):
            try:
                session.run_batch(batch, tsql.NullOut())
            except TSqlError as e:
                raise TSqlError('%s\nin batch:\n%s' % (e, batch.strip()[:2000]))
    except TSqlError:
        session.close()
        os.remove(db.path)
        for ext in ('-wal', '-shm'):
            if os.path.exists(db.path + ext):
                os.remove(db.path + ext)
        raise
    session.close()


def main():
    ap = argparse.ArgumentParser(description='SQL Server stand-in (TDS over SQLite)')
    ap.add_argument('--port', type=int, required=True)
    ap.add_argument('--data', required=True)
    ap.add_argument('--database', default=None)
    ap.add_argument('--schema', default=None)
    a = ap.parse_args()
    os.makedirs(a.data, exist_ok=True)
    server = tsql.Server(os.path.abspath(a.data))
    if a.database:
        if a.schema:
            try:
                apply_schema(server, a.database, a.schema)
            except TSqlError as e:
                sys.stderr.write('schema %s failed: %s\n' % (a.schema, e))
                sys.exit(1)
        else:
            server.database(a.database, create=True)
    ls = socket.socket(socket.AF_INET, socket.SOCK_STREAM)
    ls.setsockopt(socket.SOL_SOCKET, socket.SO_REUSEADDR, 1)
    ls.bind(('127.0.0.1', a.port))
    ls.listen(32)
    sys.stdout.write('SQL Server stand-in listening on 127.0.0.1:%d, data in %s\n' % (a.port, a.data))
    sys.stdout.flush()
    while True:
        sock, _ = ls.accept()
        sock.setsockopt(socket.IPPROTO_TCP, socket.TCP_NODELAY, 1)
        Connection(server, sock).start()


if __name__ == '__main__':
    main()
