# Stand-in for SQL Server (T-SQL engine part): runs the T-SQL the program sends on SQLite.
# It translates statements to SQLite, keeps procedures and functions created with CREATE PROCEDURE /
# CREATE FUNCTION in a table of each database and runs them statement by statement.
# What it can't run raises TSqlError with the statement in the message.
import datetime
import decimal
import os
import re
import sqlite3
import threading

Decimal = decimal.Decimal


class TSqlError(Exception):
    def __init__(self, message, number=50000, severity=16):
        Exception.__init__(self, message)
        self.number = number
        self.severity = severity


# ---------------------------------------------------------------- values and types

class Tagged(object):
    """A value read from a column with a declared type (via sqlite3 PARSE_DECLTYPES)."""
    __slots__ = ('type', 'raw')

    def __init__(self, type_, raw):
        self.type = type_
        self.raw = raw


TYPE_NAMES = ['int', 'integer', 'bigint', 'smallint', 'tinyint', 'bit', 'money', 'smallmoney', 'decimal',
              'numeric', 'float', 'real', 'datetime', 'smalldatetime', 'date', 'char', 'varchar', 'nchar',
              'nvarchar', 'text', 'ntext', 'image', 'varbinary', 'binary', 'uniqueidentifier']
for _t in TYPE_NAMES:
    sqlite3.register_converter(_t, (lambda t: lambda raw: Tagged(t, raw))(_t))
sqlite3.register_adapter(Decimal, float)
sqlite3.register_adapter(bool, int)
sqlite3.register_adapter(datetime.datetime, lambda d: format_datetime(d))
sqlite3.register_adapter(datetime.date, lambda d: format_datetime(datetime.datetime(d.year, d.month, d.day)))

INT_TYPES = ('int', 'integer', 'bigint', 'smallint', 'tinyint')
MONEY_TYPES = ('money', 'smallmoney', 'decimal', 'numeric')
FLOAT_TYPES = ('float', 'real')
DATE_TYPES = ('datetime', 'smalldatetime', 'date')
STR_TYPES = ('char', 'varchar', 'nchar', 'nvarchar', 'text', 'ntext', 'uniqueidentifier')
BIN_TYPES = ('image', 'varbinary', 'binary')


def base_type(decl):
    return re.split(r'[\s(]', decl.strip().lower(), 1)[0] if decl else ''


def format_datetime(d):
    return d.strftime('%Y-%m-%d %H:%M:%S.') + '%03d' % (d.microsecond // 1000)


def parse_datetime(s):
    if isinstance(s, datetime.datetime):
        return s
    s = str(s).strip().replace('T', ' ').replace('/', '-')
    m = re.match(r'^(\d{4})-?(\d{1,2})-?(\d{1,2})(?:\s+(\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:[.:](\d{1,6}))?)?)?$', s)
    if not m:
        raise TSqlError('Conversion failed when converting date and/or time from character string: ' + s, 241)
    y, mo, d, h, mi, se, fr = m.groups()
    us = int((fr or '0').ljust(6, '0')[:6])
    return datetime.datetime(int(y), int(mo), int(d), int(h or 0), int(mi or 0), int(se or 0), us)


def decode(v):
    """A Tagged column value to a plain Python value (str, int, float, bytes, None)."""
    if not isinstance(v, Tagged):
        return v
    t, raw = v.type, v.raw
    if t in BIN_TYPES:
        return bytes(raw)
    s = raw.decode('utf-8')
    if t in INT_TYPES or t == 'bit':
        try:
            return int(s)
        except ValueError:
            return int(float(s))
    if t in MONEY_TYPES or t in FLOAT_TYPES:
        f = float(s)
        return int(f) if t in MONEY_TYPES and f.is_integer() and 'e' not in s.lower() and '.' not in s else f
    return s


def coerce(value, decl):
    """Assignment of a value to a variable or parameter of the declared T-SQL type."""
    value = decode(value)
    if value is None:
        return None
    t = base_type(decl)
    try:
        if t in INT_TYPES or t == 'bit':
            if isinstance(value, str):
                value = float(value.strip()) if t != 'bit' else value.strip()
            if t == 'bit':
                return 1 if (value not in ('0', 0, 0.0, 'false', 'False')) else 0
            return int(value)
        if t in MONEY_TYPES:
            d = Decimal(str(value).strip())
            m = re.search(r',\s*(\d+)', decl)
            return float(round(d, 4 if t in ('money', 'smallmoney') else int(m.group(1)) if m else 0))
        if t in FLOAT_TYPES:
            return float(value)
        if t in DATE_TYPES:
            return format_datetime(parse_datetime(value))
        if t in STR_TYPES:
            s = value if isinstance(value, str) else (format_number(value) if isinstance(value, (int, float)) else
                                                       value.decode('latin-1') if isinstance(value, bytes) else str(value))
            m = re.search(r'\(\s*(\d+)\s*\)', decl)
            return s[:int(m.group(1))] if m else (s[:1] if t in ('char', 'varchar', 'nchar', 'nvarchar') and '(' not in decl else s)
        if t in BIN_TYPES:
            return bytes(value) if not isinstance(value, str) else value.encode('utf-8')
    except (ValueError, decimal.InvalidOperation):
        raise TSqlError('Error converting data type %s to %s: %r' % (type(value).__name__, decl, value), 8114)
    raise TSqlError('Type not supported by the stand-in: ' + decl)


def format_number(v):
    if isinstance(v, float):
        return ('%.4f' % v).rstrip('0').rstrip('.') if v != int(v) else '%d' % v if abs(v) < 1e15 else repr(v)
    return str(v)


# ---------------------------------------------------------------- functions registered in SQLite

def _tsql_add(a, b):
    if a is None or b is None:
        return None
    if isinstance(a, str) and isinstance(b, str):
        return a + b
    if isinstance(a, bytes) or isinstance(b, bytes):
        return bytes(a) + bytes(b)
    try:
        a = (int(a) if re.match(r'^\s*[-+]?\d+\s*$', a) else float(a)) if isinstance(a, str) else a
        b = (int(b) if re.match(r'^\s*[-+]?\d+\s*$', b) else float(b)) if isinstance(b, str) else b
    except ValueError:
        raise TSqlError("Conversion failed when converting the varchar value to data type int: %r + %r" % (a, b), 245)
    return a + b


def _tsql_convert(typ, value, style=None):
    t = base_type(typ)
    if value is None:
        return None
    if t in ('char', 'varchar', 'nchar', 'nvarchar') and '(' not in typ:
        typ += '(30)'
    if t in STR_TYPES and style is not None and not isinstance(value, (int, float)) and re.match(r'^\d{4}-\d\d-\d\d', str(value)):
        d = parse_datetime(value)
        fmt = {120: '%Y-%m-%d %H:%M:%S', 121: '%Y-%m-%d %H:%M:%S.%f', 23: '%Y-%m-%d', 111: '%Y/%m/%d', 112: '%Y%m%d',
               102: '%Y.%m.%d', 108: '%H:%M:%S', 20: '%Y-%m-%d %H:%M:%S', 101: '%m/%d/%Y', 103: '%d/%m/%Y'}.get(int(style))
        if fmt is None:
            raise TSqlError('CONVERT style %s is not supported by the stand-in' % style)
        value = d.strftime(fmt)[:23 if int(style) == 121 else None]
    return coerce(value, typ)


def _tsql_datediff(part, a, b):
    if a is None or b is None:
        return None
    a, b = parse_datetime(a), parse_datetime(b)
    p = part.lower()
    if p in ('year', 'yy', 'yyyy'):
        return b.year - a.year
    if p in ('month', 'mm', 'm'):
        return (b.year - a.year) * 12 + b.month - a.month
    if p in ('day', 'dd', 'd'):
        return (b.date() - a.date()).days
    secs = (b - a).total_seconds()
    if p in ('hour', 'hh'):
        return int((b.replace(minute=0, second=0, microsecond=0) - a.replace(minute=0, second=0, microsecond=0)).total_seconds() // 3600)
    if p in ('minute', 'mi', 'n'):
        return int(secs // 60)
    if p in ('second', 'ss', 's'):
        return int(secs)
    raise TSqlError('DATEDIFF part %s is not supported by the stand-in' % part)


def _tsql_dateadd(part, n, d):
    if n is None or d is None:
        return None
    d = parse_datetime(d)
    p = part.lower()
    n = int(n)
    if p in ('year', 'yy', 'yyyy', 'month', 'mm', 'm'):
        months = d.month - 1 + (n * 12 if p.startswith('y') else n)
        y, mo = d.year + months // 12, months % 12 + 1
        import calendar
        d = d.replace(year=y, month=mo, day=min(d.day, calendar.monthrange(y, mo)[1]))
    else:
        unit = {'day': 86400, 'dd': 86400, 'd': 86400, 'hour': 3600, 'hh': 3600, 'minute': 60, 'mi': 60, 'n': 60,
                'second': 1, 'ss': 1, 's': 1, 'week': 604800, 'wk': 604800}.get(p)
        if unit is None:
            raise TSqlError('DATEADD part %s is not supported by the stand-in' % part)
        d = d + datetime.timedelta(seconds=n * unit)
    return format_datetime(d)


def _tsql_datepart(part, d):
    if d is None:
        return None
    d = parse_datetime(d)
    p = part.lower()
    for names, attr in ((('year', 'yy', 'yyyy'), 'year'), (('month', 'mm', 'm'), 'month'), (('day', 'dd', 'd'), 'day'),
                        (('hour', 'hh'), 'hour'), (('minute', 'mi', 'n'), 'minute'), (('second', 'ss', 's'), 'second')):
        if p in names:
            return getattr(d, attr)
    raise TSqlError('DATEPART part %s is not supported by the stand-in' % part)


def _charindex(a, b, start=1):
    if a is None or b is None:
        return None
    return b.lower().find(a.lower(), max(int(start or 1), 1) - 1) + 1


def _objname(name):
    if name is None:
        return None
    parts = [p.strip('[]"') for p in str(name).split('.')]
    return parts[-1]


def _readfile(path):
    try:
        with open(path, 'rb') as fh:
            return fh.read()
    except IOError as e:
        raise TSqlError('Cannot bulk load. The file "%s" does not exist or you don\'t have file access rights. (%s)' % (path, e), 4860)


_last_error = threading.local()


def guard(fn):
    """SQLite reports only 'user-defined function raised exception': keep the exception for the caller."""
    def call(*args):
        try:
            return fn(*args)
        except Exception as e:
            _last_error.e = e
            raise
    return call


def chinese_ci(a, b):
    """Chinese_PRC_CI_AS: case-insensitive, ordered as GBK orders (pinyin for the common characters)."""
    a, b = a.lower().rstrip(' ').encode('gbk', 'replace'), b.lower().rstrip(' ').encode('gbk', 'replace')
    return (a > b) - (a < b)


def register_builtins(conn, server):
    conn.create_collation('CHINESE_CI', chinese_ci)
    f = lambda name, n, fn, **kw: conn.create_function(name, n, guard(fn), **kw)
    f('tsql_add', 2, _tsql_add, deterministic=True)
    f('tsql_convert', 2, _tsql_convert)
    f('tsql_convert', 3, _tsql_convert)
    f('datediff', 3, _tsql_datediff)
    f('dateadd', 3, _tsql_dateadd)
    f('datepart', 2, _tsql_datepart)
    f('year', 1, lambda d: _tsql_datepart('year', d))
    f('month', 1, lambda d: _tsql_datepart('month', d))
    f('day', 1, lambda d: _tsql_datepart('day', d))
    f('len', 1, lambda s: None if s is None else len(format_number(s) if not isinstance(s, str) else s.rstrip(' ')))
    f('tsql_left', 2, lambda s, n: None if s is None or n is None else str(s)[:max(int(n), 0)])
    f('tsql_right', 2, lambda s, n: None if s is None or n is None else (str(s)[-int(n):] if int(n) > 0 else ''))
    f('charindex', 2, _charindex)
    f('charindex', 3, _charindex)
    f('tsql_objname', 1, _objname, deterministic=True)
    f('tsql_readfile', 1, lambda n: _readfile(server.file_path(n)))
    f('datalength', 1, lambda v: None if v is None else len(v.encode('gbk', 'replace')) if isinstance(v, str) else len(v) if isinstance(v, bytes) else 8)
    f('tsql_objid', 1, lambda n: None if n is None else (hash_name(n)), deterministic=True)
    f('floor', 1, lambda x: None if x is None else int(__import__('math').floor(float(x))))
    f('ceiling', 1, lambda x: None if x is None else int(__import__('math').ceil(float(x))))
    f('space', 1, lambda n: None if n is None else ' ' * int(n))
    f('replicate', 2, lambda s, n: None if s is None or n is None else s * int(n))
    f('str', 1, lambda x: None if x is None else ('%10.0f' % float(x)))
    f('newid', 0, lambda: __import__('uuid').uuid4().hex.upper())


def hash_name(name):
    h = 5381
    for ch in name.lower():
        h = (h * 33 + ord(ch)) & 0x3fffffff
    return h + 1


# ---------------------------------------------------------------- tokenizer

TOKEN_RE = re.compile(r"""
    (?P<ws>\s+|--[^\n]*|/\*.*?\*/)
  | (?P<str>[Nn]?'(?:[^']|'')*')
  | (?P<br>\[(?:[^\]]|\]\])*\])
  | (?P<dq>"(?:[^"]|"")*")
  | (?P<var>@@?[\w$#]+)
  | (?P<num>0x[0-9a-fA-F]*|(?:\d+\.?\d*|\.\d+)(?:[eE][-+]?\d+)?)
  | (?P<word>[^\W\d][\w$#]*|\#[\w$#]+)
  | (?P<op><>|!=|>=|<=|!<|!>|\+=|-=|\*=|/=|[-+*/%=<>(),.;~&|^!])
""", re.X | re.S)


class Tok(object):
    __slots__ = ('kind', 'text', 'up')

    def __init__(self, kind, text):
        self.kind = kind
        self.text = text
        self.up = text.upper() if kind == 'word' else text

    def __repr__(self):
        return self.text


def tokenize(sql):
    toks, pos = [], 0
    while pos < len(sql):
        m = TOKEN_RE.match(sql, pos)
        if not m:
            raise TSqlError("Incorrect syntax near '%s'." % sql[pos:pos + 20], 102, 15)
        pos = m.end()
        kind = m.lastgroup
        if kind == 'ws':
            continue
        text = m.group()
        if kind == 'br':
            kind, text = 'ident', text[1:-1].replace(']]', ']')
        elif kind == 'dq':
            kind, text = 'ident', text[1:-1].replace('""', '"')
        elif kind == 'str':
            text = text[text.index("'") + 1:-1].replace("''", "'")
        toks.append(Tok(kind, text))
    return toks


def quote_ident(name):
    return '"' + name.replace('"', '""') + '"'


def render(toks):
    out = []
    for t in toks:
        if t.kind == 'str':
            out.append("'" + t.text.replace("'", "''") + "'")
        elif t.kind == 'ident':
            out.append(quote_ident(t.text))
        elif t.kind == 'var':
            out.append(t.text.lower() if not t.text.startswith('@@') else t.text)
        elif t.kind == 'num' and t.text.lower().startswith('0x'):
            out.append("X'" + t.text[2:] + ("0" if len(t.text) % 2 else "") + "'")
        elif t.kind == 'raw':
            out.append(t.text)
        else:
            out.append(t.text)
    s = ' '.join(out)
    return re.sub(r' ?\. ?', '.', s).replace('( ', '(').replace(' )', ')')


def is_word(t, *words):
    return t is not None and t.kind == 'word' and t.up in words


# ---------------------------------------------------------------- expression / statement translation

PASS_FUNCS = {'ISNULL': 'ifnull', 'SUBSTRING': 'substr', 'GETDATE': None, 'LEFT': 'tsql_left', 'RIGHT': 'tsql_right',
              'SCOPE_IDENTITY': 'last_insert_rowid', 'LOWER': 'lower', 'UPPER': 'upper'}
DATEPART_FUNCS = ('DATEDIFF', 'DATEADD', 'DATEPART')
BOUNDARY_WORDS = {'SELECT', 'FROM', 'WHERE', 'AND', 'OR', 'NOT', 'ON', 'WHEN', 'THEN', 'ELSE', 'SET', 'AS', 'IN',
                  'LIKE', 'BETWEEN', 'IS', 'ORDER', 'GROUP', 'BY', 'HAVING', 'VALUES', 'RETURN', 'CASE', 'END',
                  'DISTINCT', 'TOP', 'INTO', 'UNION', 'ALL', 'EXISTS', 'JOIN', 'INNER', 'LEFT', 'RIGHT', 'OUTER',
                  'DESC', 'ASC', 'IF', 'WHILE', 'ESCAPE', 'COLLATE'}
BOUNDARY_OPS = {',', '=', '<', '>', '<=', '>=', '<>', '!=', '(', ';'}


DATE_LITERAL = re.compile(r'^\s*\d{4}[-/]\d{1,2}[-/]\d{1,2}(\s+\d{1,2}:\d{1,2}(:\d{1,2}(\.\d{1,3})?)?)?\s*$')


def match_paren(toks, i):
    """Index of the ')' matching the '(' at toks[i]."""
    depth = 0
    for j in range(i, len(toks)):
        if toks[j].kind == 'op' and toks[j].text == '(':
            depth += 1
        elif toks[j].kind == 'op' and toks[j].text == ')':
            depth -= 1
            if depth == 0:
                return j
    raise TSqlError("Incorrect syntax: missing ')' in: " + render(toks), 102, 15)


class Translator(object):
    def __init__(self, db):
        self.db = db

    def strip_names(self, toks):
        """dbo. prefixes, three-part names YSYF..T / YSYF.dbo.T, N'' strings."""
        out = []
        i = 0
        while i < len(toks):
            t = toks[i]
            nxt = toks[i + 1] if i + 1 < len(toks) else None
            if t.kind in ('word', 'ident') and nxt is not None and nxt.text == '.' and nxt.kind == 'op':
                n2 = toks[i + 2] if i + 2 < len(toks) else None
                if n2 is not None and n2.kind == 'op' and n2.text == '.':
                    i += 3  # db..name
                    continue
                if t.text.lower() == 'dbo' and n2 is not None and n2.kind in ('word', 'ident'):
                    i += 2
                    continue
                if self.db.server.has_database(t.text) and n2 is not None and n2.kind in ('word', 'ident') and \
                        i + 3 < len(toks) and toks[i + 3].text == '.':
                    i += 2  # db.dbo.name -> dbo.name
                    continue
            if t.kind == 'word' and t.up == 'COLLATE' and nxt is not None:
                i += 2
                out.append(Tok('raw', 'COLLATE CHINESE_CI'))
                continue
            out.append(t)
            i += 1
        return out

    def expr(self, toks):
        """Translate a T-SQL expression / query fragment (a token list) to SQLite text."""
        return render(self.expr_toks(self.strip_names(toks)))

    def expr_toks(self, toks):
        toks = self.date_literals(toks)
        toks = self.rewrite_calls(toks)
        toks = self.rewrite_top(toks)
        return self.rewrite_plus(toks)

    def date_literals(self, toks):
        """'2024-1-5' compared with a datetime column -> '2024-01-05 00:00:00.000' (the form datetimes are kept in)."""
        if not any(t.kind == 'str' and DATE_LITERAL.match(t.text) for t in toks):
            return toks
        types = None
        out = list(toks)
        for i, t in enumerate(toks):
            if t.kind != 'str' or not DATE_LITERAL.match(t.text):
                continue
            for op, col in ((i - 1, i - 2), (i + 1, i + 2)):
                if 0 <= col < len(toks) and toks[op].kind == 'op' and toks[op].text in ('=', '<', '>', '<=', '>=', '<>', '!=') \
                        and toks[col].kind in ('word', 'ident'):
                    if types is None:
                        types = self.db.all_column_types()
                    if base_type(types.get(toks[col].text.lower(), '')) in DATE_TYPES:
                        out[i] = Tok('str', format_datetime(parse_datetime(t.text)))
        return out

    def rewrite_calls(self, toks):
        out = []
        i = 0
        while i < len(toks):
            t = toks[i]
            nxt = toks[i + 1] if i + 1 < len(toks) else None
            is_call = t.kind == 'word' and nxt is not None and nxt.kind == 'op' and nxt.text == '('
            if t.kind == 'var' and t.up.upper() in ('@@IDENTITY',):
                out.append(Tok('raw', 'last_insert_rowid()'))
                i += 1
                continue
            if t.kind == 'var' and t.up.upper() in ('@@ROWCOUNT', '@@ERROR', '@@TRANCOUNT', '@@FETCH_STATUS'):
                out.append(Tok('var', '@__' + t.up[2:].lower()))
                i += 1
                continue
            if is_call:
                j = match_paren(toks, i + 1)
                args = split_commas(toks[i + 2:j])
                u = t.up
                if u == 'GETDATE':
                    out.append(Tok('raw', "strftime('%Y-%m-%d %H:%M:%f','now','localtime')"))
                elif u in DATEPART_FUNCS:
                    out.append(Tok('raw', '%s(%s)' % (u.lower(), ', '.join(
                        ["'" + args[0][0].text + "'"] + [render(self.expr_toks(a)) for a in args[1:]]))))
                elif u == 'CONVERT':
                    out.append(Tok('raw', 'tsql_convert(%s)' % ', '.join(
                        ["'" + render(args[0]).replace("'", "''") + "'"] + [render(self.expr_toks(a)) for a in args[1:]])))
                elif u == 'CAST':
                    inner = toks[i + 2:j]
                    k = max(x for x in range(len(inner)) if is_word(inner[x], 'AS'))
                    out.append(Tok('raw', "tsql_convert('%s', %s)" % (render(inner[k + 1:]).replace("'", "''"),
                                                                     render(self.expr_toks(inner[:k])))))
                elif u == 'OPENROWSET' and is_word(args[0][0], 'BULK') and is_word(args[-1][0], 'SINGLE_BLOB'):
                    out.append(Tok('raw', '(SELECT tsql_readfile(%s) AS BulkColumn)' % render(self.expr_toks(args[0][1:]))))
                elif u == 'OBJECT_ID':
                    out.append(Tok('raw', '(SELECT id FROM sysobjects WHERE name = tsql_objname(%s))' % render(self.expr_toks(args[0]))))
                elif u == 'OBJECTPROPERTY':
                    prop = args[1][0].text.lower()
                    xt = {'isusertable': "'U'", 'isprocedure': "'P'", 'isview': "'V'", 'istable': "'U'"}.get(prop)
                    if xt is None:
                        raise TSqlError('OBJECTPROPERTY %s is not supported by the stand-in' % prop)
                    out.append(Tok('raw', '((%s) IN (SELECT id FROM sysobjects WHERE xtype = %s))' % (render(self.expr_toks(args[0])), xt)))
                elif u in PASS_FUNCS:
                    out.append(Tok('raw', PASS_FUNCS[u]))
                    out.append(nxt)
                    out.extend(self.expr_toks(toks[i + 2:j]))
                    out.append(toks[j])
                else:
                    out.append(t)
                    out.append(nxt)
                    out.extend(self.expr_toks(toks[i + 2:j]))
                    out.append(toks[j])
                i = j + 1
                continue
            if t.kind == 'op' and t.text == '(':
                j = match_paren(toks, i)
                out.append(t)
                out.extend(self.expr_toks(toks[i + 1:j]))
                out.append(toks[j])
                i = j + 1
                continue
            out.append(t)
            i += 1
        return out

    def rewrite_top(self, toks):
        """SELECT [DISTINCT] TOP n ... -> SELECT ... LIMIT n (within the same parenthesis level)."""
        for i, t in enumerate(toks):
            if is_word(t, 'TOP') and i > 0:
                k = i - 1
                if is_word(toks[k], 'DISTINCT'):
                    k -= 1
                if not is_word(toks[k], 'SELECT'):
                    raise TSqlError('TOP is supported only in SELECT by the stand-in: ' + render(toks))
                n = toks[i + 1]
                if n.kind == 'op' and n.text == '(':
                    j = match_paren(toks, i + 1)
                    count, rest = toks[i + 1:j + 1], toks[j + 1:]
                else:
                    count, rest = [n], toks[i + 2:]
                if rest and is_word(rest[0], 'PERCENT'):
                    raise TSqlError('TOP n PERCENT is not supported by the stand-in: ' + render(toks))
                end = len(rest)
                for x, r in enumerate(rest):
                    if is_word(r, 'UNION', 'EXCEPT', 'INTERSECT') or (r.kind == 'op' and r.text == ';'):
                        end = x
                        break
                rest = self.rewrite_top(rest[:end]) + [Tok('raw', 'LIMIT')] + count + rest[end:]
                return toks[:i] + rest
        return toks

    def rewrite_plus(self, toks):
        """a + b -> tsql_add(a, b) (string concatenation or addition, decided on the values)."""
        if not any(t.kind == 'op' and t.text == '+' for t in toks):
            return toks
        # find additive chains: operands separated by + or - between boundaries
        out, seg = [], []

        def flush():
            if any(t.kind == 'op' and t.text == '+' for t in seg):
                out.append(Tok('raw', self.chain(seg)))
            else:
                out.extend(seg)
            del seg[:]

        for t in toks:
            if (t.kind == 'op' and t.text in BOUNDARY_OPS) or (t.kind == 'word' and t.up in BOUNDARY_WORDS) or t.kind == 'raw' and t.text.startswith('LIMIT'):
                flush()
                out.append(t)
            else:
                seg.append(t)
        flush()
        return out

    def chain(self, seg):
        operands, ops, cur = [], [], []
        for t in seg:
            if t.kind == 'op' and t.text in ('+', '-') and cur and not (cur[-1].kind == 'op' and cur[-1].text in ('*', '/', '%')):
                operands.append(cur)
                ops.append(t.text)
                cur = []
            else:
                cur.append(t)
        alias = []
        if len(cur) > 1 and cur[-1].kind in ('word', 'ident') and (cur[-2].kind in ('word', 'ident', 'str', 'num') or cur[-2].text == ')'):
            cur, alias = cur[:-1], cur[-1:]
        operands.append(cur)
        res = render(operands[0])
        for op, o in zip(ops, operands[1:]):
            res = ('tsql_add(%s, %s)' % (res, render(o))) if op == '+' else '(%s - %s)' % (res, render(o))
        return res + (' ' + render(alias) if alias else '')


def split_commas(toks):
    parts, cur, depth = [], [], 0
    for t in toks:
        if t.kind == 'op' and t.text == '(':
            depth += 1
        elif t.kind == 'op' and t.text == ')':
            depth -= 1
        if depth == 0 and t.kind == 'op' and t.text == ',':
            parts.append(cur)
            cur = []
        else:
            cur.append(t)
    if cur or parts:
        parts.append(cur)
    return parts


# ---------------------------------------------------------------- statement parser

START_WORDS = {'SELECT', 'INSERT', 'UPDATE', 'DELETE', 'DECLARE', 'SET', 'IF', 'ELSE', 'WHILE', 'BEGIN', 'END',
               'RETURN', 'EXEC', 'EXECUTE', 'CREATE', 'ALTER', 'DROP', 'PRINT', 'USE', 'BACKUP', 'RESTORE',
               'TRUNCATE', 'BREAK', 'CONTINUE', 'COMMIT', 'ROLLBACK', 'RAISERROR', 'GOTO'}


class Parser(object):
    def __init__(self, toks):
        self.toks = toks
        self.pos = 0

    def peek(self, k=0):
        return self.toks[self.pos + k] if self.pos + k < len(self.toks) else None

    def skip_semis(self):
        while self.peek() is not None and self.peek().kind == 'op' and self.peek().text == ';':
            self.pos += 1

    def parse_all(self):
        stmts = []
        self.skip_semis()
        while self.peek() is not None:
            if is_word(self.peek(), 'END', 'ELSE'):
                raise TSqlError("Incorrect syntax near '%s': %s" % (self.peek().text, render(self.toks)), 156, 15)
            stmts.append(self.statement())
            self.skip_semis()
        return stmts

    def statement(self):
        self.skip_semis()
        t = self.peek()
        if is_word(t, 'BEGIN'):
            if is_word(self.peek(1), 'TRAN', 'TRANSACTION'):
                self.pos += 2
                if self.peek() is not None and self.peek().kind in ('word', 'ident') and self.peek().up not in START_WORDS:
                    self.pos += 1
                return ('tran', 'BEGIN')
            if is_word(self.peek(1), 'TRY', 'CATCH'):
                raise TSqlError('BEGIN TRY/CATCH is not supported by the stand-in: ' + render(self.toks))
            self.pos += 1
            body = []
            self.skip_semis()
            while not is_word(self.peek(), 'END'):
                if self.peek() is None:
                    raise TSqlError('BEGIN without END: ' + render(self.toks), 102, 15)
                body.append(self.statement())
                self.skip_semis()
            self.pos += 1
            return ('block', body)
        if is_word(t, 'IF', 'WHILE'):
            self.pos += 1
            cond = self.collect('IF')
            body = self.statement()
            other = None
            save = self.pos
            self.skip_semis()
            if t.up == 'IF' and is_word(self.peek(), 'ELSE'):
                self.pos += 1
                other = self.statement()
            else:
                self.pos = save
            return (t.up.lower(), cond, body, other)
        if is_word(t, 'CREATE', 'ALTER') and is_word(self.peek(1), 'PROC', 'PROCEDURE', 'FUNCTION', 'TRIGGER', 'VIEW'):
            toks = self.toks[self.pos:]
            self.pos = len(self.toks)
            return ('module', toks)
        if t.kind not in ('word',) or t.up not in START_WORDS:
            if t.kind in ('word', 'ident') and self.pos == 0:
                # a batch that starts with a procedure name runs it
                return ('sql', 'EXEC', [Tok('word', 'EXEC')] + self.collect('EXEC', first=False))
            raise TSqlError("Incorrect syntax near '%s': %s" % (t.text, render(self.toks)), 102, 15)
        self.pos += 1
        return ('sql', t.up, [t] + self.collect(t.up))

    def collect(self, kind, first=False):
        out, depth, case = [], 0, 0
        seen_set = seen_body = False
        while self.peek() is not None:
            t = self.peek()
            if t.kind == 'op' and t.text == '(':
                depth += 1
            elif t.kind == 'op' and t.text == ')':
                depth -= 1
            elif depth == 0 and t.kind == 'op' and t.text == ';':
                break
            elif depth == 0 and t.kind == 'word':
                u = t.up
                prev = out[-1] if out else None
                if u == 'CASE':
                    case += 1
                elif u == 'END' and case:
                    case -= 1
                elif u == 'ELSE' and case:
                    pass
                elif u in START_WORDS:
                    cont = False
                    if u == 'SELECT' and (is_word(prev, 'UNION', 'ALL', 'EXCEPT', 'INTERSECT') or
                                          (kind == 'INSERT' and not seen_body) or (kind in ('CREATE', 'ALTER') and is_word(prev, 'AS'))):
                        cont = True
                    if u == 'SET' and kind == 'UPDATE' and not seen_set:
                        cont = True
                    if u == 'EXEC' and kind == 'INSERT' and not seen_body:
                        cont = True
                    if not cont:
                        break
                    seen_set = seen_set or u == 'SET'
                if u in ('VALUES', 'SELECT', 'EXEC'):
                    seen_body = True
            out.append(t)
            self.pos += 1
        return out


# ---------------------------------------------------------------- sessions and execution

class Frame(object):
    def __init__(self):
        self.vars = {}     # lower name without @ -> [decl, value]
        self.returned = False
        self.ret = None
        self.brk = False
        self.cont = False


class NullOut(object):
    def result(self, cols, rows):
        pass

    def done(self, count, cmd, inproc):
        pass

    def message(self, text):
        pass


class Module(object):
    def __init__(self, kind, name, params, returns, body):
        self.kind, self.name, self.params, self.returns, self.body = kind, name, params, returns, body


class Database(object):
    """One database: one SQLite file under the data folder."""

    def __init__(self, server, name, path):
        self.server, self.name, self.path = server, name, path
        self.generation = 0
        self.lock = threading.Lock()


class Server(object):
    def __init__(self, data_dir):
        self.data_dir = data_dir
        self.databases = {}
        self.lock = threading.Lock()
        self.module_cache = {}

    def file_path(self, name):
        """A file named by the SQL (backups, bulk reads): relative names lie in the data folder."""
        return os.path.join(self.data_dir, str(name))

    def db_path(self, name):
        return os.path.join(self.data_dir, name.lower() + '.db')

    def has_database(self, name):
        return name.lower() in self.databases or os.path.exists(self.db_path(name))

    def database(self, name, create=False):
        with self.lock:
            key = name.lower()
            if key not in self.databases:
                path = self.db_path(name)
                if not os.path.exists(path) and not create and key != 'master':
                    raise TSqlError('Cannot open database "%s" requested by the login. The login failed.' % name, 4060, 11)
                new = not os.path.exists(path)
                conn = sqlite3.connect(path)
                conn.execute('PRAGMA journal_mode=WAL')
                conn.execute('CREATE TABLE IF NOT EXISTS __tsql_modules (name modtext PRIMARY KEY COLLATE NOCASE, '
                             'xtype modtext, definition modtext)')
                conn.commit()
                conn.close()
                self.databases[key] = Database(self, name, path)
                self.databases[key].new = new
            return self.databases[key]


class Session(object):
    def __init__(self, server, dbname):
        self.server = server
        self.conn = None
        self.db = None
        self.trancount = 0
        self.nocount = False
        self.fmtonly = False
        self.rowcount_limit = 0
        self.db_changed = False
        self.login_db = dbname
        self.use(dbname)

    # -- database and connection
    def use(self, name):
        db = self.server.database(name)
        if self.conn is not None:
            if self.trancount:
                self.conn.execute('ROLLBACK')
                self.trancount = 0
            self.conn.close()
        self.db = db
        self.conn = sqlite3.connect(db.path, detect_types=sqlite3.PARSE_DECLTYPES, isolation_level=None,
                                    timeout=30, check_same_thread=False)
        self.conn.execute('PRAGMA case_sensitive_like=OFF')
        register_builtins(self.conn, self.server)
        self.conn.execute("CREATE TEMP VIEW sysobjects AS SELECT tsql_objid(name) AS id, name COLLATE NOCASE AS name, "
                          "CASE type WHEN 'table' THEN 'U' ELSE 'V' END AS xtype, "
                          "CASE type WHEN 'table' THEN 'U' ELSE 'V' END AS type, 0 AS uid, 0 AS parent_obj "
                          "FROM main.sqlite_master WHERE type IN ('table', 'view') AND name NOT LIKE 'sqlite%' "
                          "AND name NOT LIKE '\\_\\_tsql%' ESCAPE '\\' "
                          "UNION ALL SELECT tsql_objid(name), name, xtype, xtype, 0, 0 FROM main.__tsql_modules")
        self.conn.execute("CREATE TEMP VIEW syscolumns AS SELECT tsql_objid(m.name) AS id, p.name COLLATE NOCASE AS name, "
                          "p.cid + 1 AS colid, p.type AS type FROM main.sqlite_master m JOIN pragma_table_info(m.name) p "
                          "WHERE m.type IN ('table', 'view')")
        self.generation = -1
        self.translator = Translator(self)
        self.db_changed = True
        self.load_functions()

    def close(self):
        if self.conn is not None:
            if self.trancount:
                self.conn.execute('ROLLBACK')
            self.conn.close()
            self.conn = None

    def reset(self):
        if self.trancount:
            self.rollback()
        if self.db.name.lower() != self.login_db.lower():
            self.use(self.login_db)
        self.nocount = False
        self.fmtonly = False
        self.rowcount_limit = 0

    # -- transactions
    def begin(self):
        if self.trancount == 0:
            self.conn.execute('BEGIN IMMEDIATE')
        self.trancount += 1

    def commit(self):
        if self.trancount == 0:
            raise TSqlError('The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.', 3902)
        self.trancount -= 1
        if self.trancount == 0:
            self.conn.execute('COMMIT')

    def rollback(self):
        if self.trancount == 0:
            raise TSqlError('The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.', 3903)
        self.trancount = 0
        self.conn.execute('ROLLBACK')

    # -- modules (procedures and functions)
    def load_functions(self):
        if self.generation == self.db.generation:
            return
        self.generation = self.db.generation
        for name, xtype, definition in self.conn.execute('SELECT name, xtype, definition FROM __tsql_modules').fetchall():
            if xtype == 'FN':
                self.register_function(self.module(name, definition))

    def module(self, name, definition):
        key = (self.db.path, name.lower(), definition)
        m = self.server.module_cache.get(key)
        if m is None:
            m = parse_module(tokenize(definition))
            self.server.module_cache[key] = m
        return m

    def find_module(self, name):
        row = self.conn.execute('SELECT name, definition FROM __tsql_modules WHERE name = ?', (name,)).fetchone()
        if row is None:
            raise TSqlError("Could not find stored procedure '%s'." % name, 2812)
        return self.module(row[0], row[1])

    def register_function(self, m):
        session = self

        self.conn.create_function(m.name, len(m.params), guard(lambda *args: session.run_function(m, args)))

    def run_function(self, m, args):
        frame = Frame()
        for (pname, decl, default, out), value in zip(m.params, args):
            frame.vars[pname] = [decl, coerce(value, decl)]
        self.run_block(m.body, frame, NullOut(), True)
        return coerce(frame.ret, m.returns)

    def call_procedure(self, name, args, out):
        """args: list of (name or None, value, is_output). Returns (status, {name: value} of output params)."""
        m = self.find_module(name)
        if m.kind != 'P':
            raise TSqlError("'%s' is not a procedure." % name, 2812)
        frame = Frame()
        given = {}
        for k, (aname, value, is_out) in enumerate(args):
            if aname:
                given[aname.lstrip('@').lower()] = value
            elif k < len(m.params):
                given[m.params[k][0]] = value
            else:
                raise TSqlError('Procedure or function %s has too many arguments specified.' % name, 8144)
        for pname, decl, default, is_out in m.params:
            if pname in given:
                value = given[pname]
            elif default is not None:
                value = self.eval(default, frame)
            else:
                raise TSqlError("Procedure or function '%s' expects parameter '@%s', which was not supplied." % (name, pname), 201)
            frame.vars[pname] = [decl, coerce(value, decl)]
        self.run_block(m.body, frame, out, True)
        outputs = {}
        for pname, decl, default, is_out in m.params:
            if is_out:
                outputs[pname] = frame.vars[pname][1]
        return (int(frame.ret) if frame.ret is not None else 0), outputs

    # -- batches
    def run_batch(self, text, out, frame=None):
        self.load_functions()
        stmts = Parser(tokenize(text)).parse_all()
        self.run_block(stmts, frame or Frame(), out, False)

    def run_block(self, stmts, frame, out, inproc):
        for s in stmts:
            if frame.returned or frame.brk or frame.cont:
                return
            self.run_stmt(s, frame, out, inproc)

    def run_stmt(self, s, frame, out, inproc):
        kind = s[0]
        if kind == 'block':
            self.run_block(s[1], frame, out, inproc)
        elif kind == 'if':
            if self.truth(s[1], frame):
                self.run_stmt(s[2], frame, out, inproc)
            elif s[3] is not None:
                self.run_stmt(s[3], frame, out, inproc)
        elif kind == 'while':
            while self.truth(s[1], frame):
                self.run_stmt(s[2], frame, out, inproc)
                frame.cont = False
                if frame.brk or frame.returned:
                    frame.brk = False
                    break
        elif kind == 'tran':
            self.begin()
        elif kind == 'module':
            self.create_module(s[1])
            out.done(None, 0xC6, inproc)
        else:
            self.run_sql(s[1], s[2], frame, out, inproc)

    def params(self, frame):
        p = dict((k, v[1]) for k, v in frame.vars.items())
        p['__rowcount'] = getattr(frame, 'rowcount', 0)
        p['__error'] = 0
        p['__trancount'] = self.trancount
        p['__fetch_status'] = -1
        return p

    def execute(self, sql, frame):
        try:
            return self.conn.execute(sql, self.params(frame))
        except sqlite3.Error as e:
            err = getattr(_last_error, 'e', None)
            _last_error.e = None
            if isinstance(err, TSqlError):
                raise err
            if err is not None:
                e = '%s: %s' % (type(err).__name__, err)
            raise TSqlError('%s [statement: %s]' % (e, sql), 207 if 'no such column' in str(e) else
                            208 if 'no such table' in str(e) else 2627 if 'UNIQUE' in str(e) else
                            515 if 'NOT NULL' in str(e) else 50000)

    def eval(self, toks, frame):
        cur = self.execute('SELECT ' + self.translator.expr(toks), frame)
        row = cur.fetchone()
        return decode(row[0]) if row else None

    def truth(self, toks, frame):
        return bool(self.eval([Tok('raw', 'CASE WHEN')] + toks + [Tok('raw', 'THEN 1 ELSE 0 END')], frame))

    def assign(self, frame, name, value):
        name = name.lstrip('@').lower()
        if name not in frame.vars:
            raise TSqlError('Must declare the scalar variable "@%s".' % name, 137, 15)
        frame.vars[name][1] = coerce(value, frame.vars[name][0])

    def run_sql(self, kind, toks, frame, out, inproc):
        text = lambda: render(toks)
        if kind == 'DECLARE':
            for part in split_commas(toks[1:]):
                name = part[0].text.lstrip('@').lower()
                eq = [i for i, t in enumerate(part) if t.kind == 'op' and t.text == '=']
                decl_toks = part[1:eq[0]] if eq else part[1:]
                if decl_toks and is_word(decl_toks[0], 'AS'):
                    decl_toks = decl_toks[1:]
                if decl_toks and is_word(decl_toks[0], 'TABLE', 'CURSOR'):
                    raise TSqlError('DECLARE %s is not supported by the stand-in: %s' % (decl_toks[0].text, text()))
                decl = render(decl_toks).lower()
                frame.vars[name] = [decl, None]
                if eq:
                    self.assign(frame, name, self.eval(part[eq[0] + 1:], frame))
            return
        if kind == 'SET':
            if len(toks) > 2 and toks[1].kind == 'var':
                op = toks[2].text
                if op in ('+=', '-=', '*=', '/='):
                    value = self.eval([toks[1], Tok('op', op[0]), Tok('op', '(')] + toks[3:] + [Tok('op', ')')], frame)
                elif op == '=':
                    value = self.eval(toks[3:], frame)
                else:
                    raise TSqlError('Incorrect syntax: ' + text(), 102, 15)
                self.assign(frame, toks[1].text, value)
                return
            opt = toks[1].up if len(toks) > 1 else ''
            if opt == 'NOCOUNT':
                self.nocount = toks[2].up == 'ON'
            elif opt == 'FMTONLY':
                self.fmtonly = toks[2].up == 'ON'
            elif opt == 'ROWCOUNT':
                self.rowcount_limit = int(self.eval(toks[2:], frame) or 0)
            elif opt not in ('ANSI_NULLS', 'QUOTED_IDENTIFIER', 'ANSI_PADDING', 'ANSI_WARNINGS', 'XACT_ABORT',
                             'ARITHABORT', 'CONCAT_NULL_YIELDS_NULL', 'DATEFORMAT', 'LANGUAGE', 'TEXTSIZE',
                             'IMPLICIT_TRANSACTIONS', 'TRANSACTION', 'LOCK_TIMEOUT', 'DATEFIRST', 'NO_BROWSETABLE',
                             'NUMERIC_ROUNDABORT', 'ANSI_NULL_DFLT_ON', 'CURSOR_CLOSE_ON_COMMIT', 'DEADLOCK_PRIORITY'):
                raise TSqlError('SET %s is not supported by the stand-in: %s' % (opt, text()))
            if opt == 'IMPLICIT_TRANSACTIONS' and toks[2].up == 'ON':
                raise TSqlError('SET IMPLICIT_TRANSACTIONS ON is not supported by the stand-in')
            return
        if kind == 'RETURN':
            frame.ret = self.eval(toks[1:], frame) if len(toks) > 1 else None
            frame.returned = True
            return
        if kind in ('BREAK', 'CONTINUE'):
            frame.brk, frame.cont = kind == 'BREAK', kind == 'CONTINUE'
            return
        if kind == 'COMMIT':
            self.commit()
            return
        if kind == 'ROLLBACK':
            self.rollback()
            return
        if kind == 'PRINT':
            out.message(str(self.eval(toks[1:], frame)))
            return
        if kind == 'RAISERROR':
            args = split_commas(toks[2:-1]) if len(toks) > 2 and toks[1].text == '(' else split_commas(toks[1:])
            msg = self.eval(args[0], frame)
            sev = int(self.eval(args[1], frame)) if len(args) > 1 else 16
            if len(args) > 3:
                vals = tuple(self.eval(a, frame) for a in args[3:])
                msg = re.sub(r'%[-+ 0#]*\d*(?:\.\d+)?[hl]?([dsiuxXo])', lambda m: '%' + m.group(1).replace('i', 'd').replace('u', 'd'), str(msg)) % vals
            if sev <= 10:
                out.message(str(msg))
                return
            raise TSqlError(str(msg), 50000, sev)
        if kind == 'USE':
            self.use(toks[1].text)
            return
        if kind in ('EXEC', 'EXECUTE'):
            self.run_exec(toks, frame, out, inproc)
            return
        if kind in ('BACKUP', 'RESTORE'):
            self.backup_restore(kind, toks, frame)
            out.done(None, 0xC6, inproc)
            return
        if kind in ('CREATE', 'ALTER', 'DROP', 'TRUNCATE'):
            self.run_ddl(kind, toks, frame, out, inproc)
            return
        if kind == 'GOTO':
            raise TSqlError('GOTO is not supported by the stand-in: ' + text())
        if kind in ('END', 'ELSE'):
            raise TSqlError("Incorrect syntax near '%s': %s" % (kind, text()), 156, 15)
        # SELECT / INSERT / UPDATE / DELETE
        toks = self.translator.strip_names(toks)
        assign = None
        if kind == 'SELECT':
            k = 1
            if len(toks) > 2 and toks[k].kind == 'var' and toks[k + 1].text == '=':
                assign, rest = [], toks[1:]
                end = len(rest)
                for x, t in enumerate(rest):
                    if is_word(t, 'FROM', 'WHERE', 'ORDER', 'GROUP', 'UNION', 'HAVING'):
                        end = x
                        break
                sel = []
                for x, item in enumerate(split_commas(rest[:end])):
                    if not (item[0].kind == 'var' and len(item) > 2 and item[1].text == '='):
                        raise TSqlError('A SELECT statement that assigns a value to a variable must not be combined with data-retrieval operations: ' + text(), 141, 15)
                    assign.append(item[0].text)
                    sel += ([Tok('op', ',')] if x else []) + item[2:]
                toks = [toks[0]] + sel + rest[end:]
        elif kind == 'DELETE' and len(toks) > 1 and not is_word(toks[1], 'FROM'):
            toks = toks[:1] + [Tok('word', 'FROM')] + toks[1:]
        elif kind == 'INSERT' and len(toks) > 1 and not is_word(toks[1], 'INTO'):
            toks = toks[:1] + [Tok('word', 'INTO')] + toks[1:]
        if kind == 'INSERT' and any(is_word(t, 'EXEC', 'EXECUTE') for t in toks):
            raise TSqlError('INSERT ... EXEC is not supported by the stand-in: ' + text())
        sql = render(self.translator.expr_toks(toks))
        if self.fmtonly and kind != 'SELECT':
            return
        cur = self.execute(sql, frame)
        if cur.description is not None:
            rows = cur.fetchall() if not self.fmtonly else []
            if self.rowcount_limit:
                rows = rows[:self.rowcount_limit]
            frame.rowcount = len(rows)
            if assign is not None:
                for row in rows[-1:]:
                    for name, value in zip(assign, row):
                        self.assign(frame, name, value)
                return
            cols = self.column_types(toks, cur.description, rows)
            out.result(cols, [[decode(v) for v in row] for row in rows])
            out.done(None if self.nocount else len(rows), 0xC1, inproc)
        else:
            frame.rowcount = cur.rowcount
            out.done(None if self.nocount else max(cur.rowcount, 0), {'INSERT': 0xC3, 'UPDATE': 0xC5, 'DELETE': 0xC4}.get(kind, 0xC3), inproc)

    def run_exec(self, toks, frame, out, inproc):
        if len(toks) > 1 and toks[1].kind == 'op' and toks[1].text == '(':
            sql = self.eval(toks[1:], frame)
            self.run_batch(str(sql), out)
            return
        i = 1
        ret_var = None
        if len(toks) > 3 and toks[1].kind == 'var' and toks[2].text == '=':
            ret_var, i = toks[1].text, 3
        name_toks = self.translator.strip_names(toks[i:])
        name = name_toks[0].text
        args = []
        for part in split_commas(name_toks[1:]):
            is_out = bool(part) and is_word(part[-1], 'OUTPUT', 'OUT')
            if is_out:
                part = part[:-1]
            aname = None
            if len(part) > 2 and part[0].kind == 'var' and part[1].text == '=':
                aname, part = part[0].text, part[2:]
            target = part[0].text if is_out else None
            value = self.eval(part, frame) if not (len(part) == 1 and is_word(part[0], 'DEFAULT')) else None
            args.append((aname, value, target))
        if name.lower() == 'sp_executesql':
            sql = args[0][1]
            decls = args[1][1] if len(args) > 1 else ''
            outputs = self.sp_executesql(sql, decls, [(a[0], a[1], a[2] is not None) for a in args[2:]], out)
            params = parse_params(tokenize(decls or ''))
            for k, (aname, value, target) in enumerate(args[2:]):
                if target is not None:
                    self.assign(frame, target, outputs.get(aname.lstrip('@').lower() if aname else params[k][0]))
            return
        if name.lower().startswith('sp_oa'):
            self.ole_automation(name.lower(), args, frame)
            return
        status, outputs = self.call_procedure(name, [(a, v, o is not None) for a, v, o in args], out)
        m = self.find_module(name)
        for (aname, value, target), k in zip(args, range(len(args))):
            if target is not None:
                pname = aname.lstrip('@').lower() if aname else m.params[k][0]
                self.assign(frame, target, outputs.get(pname))
        if ret_var:
            self.assign(frame, ret_var, status)

    def sp_executesql(self, sql, decls, args, out):
        """args: list of (name, value, is_output). Returns {name: value} of output parameters."""
        frame = Frame()
        params = parse_params(tokenize(decls or ''))
        for pname, decl, default, is_out in params:
            frame.vars[pname] = [decl, None]
        for k, (aname, value, is_out) in enumerate(args):
            pname = aname.lstrip('@').lower() if aname else params[k][0]
            if pname not in frame.vars:
                raise TSqlError('@%s is not a parameter for procedure sp_executesql.' % pname, 8145)
            frame.vars[pname][1] = coerce(value, frame.vars[pname][0]) if frame.vars[pname][0] else value
        self.run_batch(sql, out, frame)
        return dict((p[0], frame.vars[p[0]][1]) for p in params if p[3])

    # -- DDL
    def run_ddl(self, kind, toks, frame, out, inproc):
        obj = toks[1].up if len(toks) > 1 else ''
        if kind == 'DROP' and obj in ('PROC', 'PROCEDURE', 'FUNCTION', 'TRIGGER'):
            for part in split_commas(self.translator.strip_names(toks[2:])):
                cur = self.conn.execute('DELETE FROM __tsql_modules WHERE name = ?', (part[-1].text,))
                if cur.rowcount == 0:
                    raise TSqlError("Cannot drop the %s '%s', because it does not exist." % (obj.lower(), part[-1].text), 3701, 11)
            self.db.generation += 1
            out.done(None, 0xC6, inproc)
            return
        if kind == 'CREATE' and obj == 'DATABASE':
            self.server.database(toks[2].text, create=True)
            out.done(None, 0xC6, inproc)
            return
        if kind == 'TRUNCATE':
            toks = [Tok('word', 'DELETE'), Tok('word', 'FROM')] + toks[2:]
        elif kind == 'ALTER' and obj == 'TABLE':
            toks = self.translator.strip_names(toks)
            if len(toks) > 4 and is_word(toks[3], 'ADD') and not is_word(toks[4], 'CONSTRAINT', 'PRIMARY', 'FOREIGN', 'UNIQUE', 'CHECK', 'DEFAULT'):
                for col in split_commas(toks[4:]):
                    self.execute('ALTER TABLE %s ADD COLUMN %s' % (render(toks[2:3]), render(self.ddl_toks(col))), frame)
                out.done(None, 0xC6, inproc)
                return
            raise TSqlError('This ALTER TABLE is not supported by the stand-in: ' + render(toks))
        elif kind == 'CREATE' and obj == 'TABLE':
            toks = self.create_table(self.translator.strip_names(toks))
        elif kind == 'CREATE' and obj in ('INDEX', 'UNIQUE', 'CLUSTERED', 'NONCLUSTERED'):
            toks = self.ddl_toks(self.translator.strip_names(toks))
        elif kind == 'DROP' and obj in ('TABLE', 'VIEW', 'INDEX'):
            toks = self.translator.strip_names(toks)
            if obj == 'INDEX' and len(toks) > 4 and is_word(toks[3], 'ON'):
                toks = toks[:3]
        elif kind == 'DROP' and obj == 'DATABASE':
            raise TSqlError('DROP DATABASE is not supported by the stand-in: ' + render(toks))
        else:
            raise TSqlError('This statement is not supported by the stand-in: ' + render(toks))
        self.execute(render(self.translator.expr_toks(toks)), frame)
        out.done(None, 0xC6, inproc)

    def ddl_toks(self, toks):
        out, i = [], 0
        while i < len(toks):
            t = toks[i]
            if is_word(t, 'CLUSTERED', 'NONCLUSTERED', 'ASC') and not (out and is_word(out[-1], 'ORDER')):
                i += 1
                continue
            if is_word(t, 'ON', 'TEXTIMAGE_ON') and i + 1 < len(toks) and toks[i + 1].text.upper() == 'PRIMARY' and toks[i + 1].kind == 'ident':
                i += 2
                continue
            if is_word(t, 'WITH') and i + 1 < len(toks):
                if toks[i + 1].text == '(':
                    i = match_paren(toks, i + 1) + 1
                    continue
                if is_word(toks[i + 1], 'FILLFACTOR'):
                    i += 4
                    continue
            if t.text == '(' and i + 2 < len(toks) and is_word(toks[i + 1], 'MAX') and toks[i + 2].text == ')':
                i += 3
                continue
            if t.kind == 'ident' and t.text.lower() in TYPE_NAMES and out and out[-1].kind in ('ident', 'word'):
                t = Tok('word', t.text)
            out.append(t)
            i += 1
        return out

    def create_table(self, toks):
        toks = self.ddl_toks(toks)
        k = next(i for i, t in enumerate(toks) if t.kind == 'op' and t.text == '(')
        end = match_paren(toks, k)
        cols = split_commas(toks[k + 1:end])
        identity = None
        for col in cols:
            for i, t in enumerate(col):
                if is_word(t, 'IDENTITY'):
                    j = match_paren(col, i + 1) if i + 1 < len(col) and col[i + 1].text == '(' else i
                    identity = col[0].text
                    col[1:j + 1] = [Tok('raw', 'INTEGER PRIMARY KEY AUTOINCREMENT')] + \
                        [x for x in col[j + 1:] if not is_word(x, 'PRIMARY', 'KEY')]
                    del col[2 + len([x for x in col[j + 1:] if not is_word(x, 'PRIMARY', 'KEY')]):]
                    break
        if identity is not None:
            keep = []
            for col in cols:
                if (is_word(col[0], 'CONSTRAINT') and any(is_word(x, 'PRIMARY') for x in col)) or is_word(col[0], 'PRIMARY'):
                    names = [x.text.lower() for x in col if x.kind in ('ident', 'word') and not is_word(x, 'CONSTRAINT', 'PRIMARY', 'KEY')]
                    if identity.lower() not in names:
                        raise TSqlError('IDENTITY on a column that is not the primary key is not supported by the stand-in: ' + render(toks))
                    continue
                keep.append(col)
            cols = keep
        for col in cols:
            if len(col) > 1 and base_type(col[1].text) in STR_TYPES and not any(is_word(x, 'COLLATE') or x.text == 'COLLATE CHINESE_CI' for x in col):
                p = 2 if len(col) == 2 or col[2].text != '(' else match_paren(col, 2) + 1
                col[p:p] = [Tok('raw', 'COLLATE CHINESE_CI')]
        body = []
        for x, col in enumerate(cols):
            body += ([Tok('op', ',')] if x else []) + col
        return toks[:k + 1] + body + toks[end:]

    def create_module(self, toks):
        toks = self.translator.strip_names(toks)
        kind = toks[1].up
        if kind in ('TRIGGER', 'VIEW'):
            if kind == 'VIEW' and toks[0].up == 'CREATE':
                as_ = next(i for i, t in enumerate(toks) if is_word(t, 'AS'))
                self.execute('CREATE VIEW %s AS %s' % (render(toks[2:as_]), render(self.translator.expr_toks(toks[as_ + 1:]))), Frame())
                return
            raise TSqlError('CREATE/ALTER %s is not supported by the stand-in: %s' % (kind, render(toks)))
        m = parse_module(toks)
        exists = self.conn.execute('SELECT count(*) FROM __tsql_modules WHERE name = ?', (m.name,)).fetchone()[0]
        if toks[0].up == 'CREATE' and exists:
            raise TSqlError("There is already an object named '%s' in the database." % m.name, 2714)
        if toks[0].up == 'ALTER' and not exists:
            raise TSqlError("Invalid object name '%s'." % m.name, 208)
        self.conn.execute('INSERT OR REPLACE INTO __tsql_modules (name, xtype, definition) VALUES (?, ?, ?)',
                          (m.name, 'FN' if m.kind == 'FN' else 'P', render_source(toks)))
        self.db.generation += 1
        self.load_functions()

    # -- sp_OA* procedures: only the ADODB.Stream object that writes bytes to a file
    def ole_automation(self, name, args, frame):
        objects = self.__dict__.setdefault('ole_objects', {})
        values = [a[1] for a in args]
        if name == 'sp_oacreate':
            if str(values[0]).lower() != 'adodb.stream':
                raise TSqlError('sp_OACreate of %s is not supported by the stand-in' % values[0])
            handle = len(objects) + 1
            objects[handle] = {'type': 2, 'data': None}
            self.assign(frame, args[1][2], handle)
            return
        obj = objects.get(values[0])
        if obj is None:
            raise TSqlError('%s: invalid object handle %r' % (name, values[0]), 50000)
        if name == 'sp_oasetproperty':
            obj[str(values[1]).lower()] = values[2]
        elif name == 'sp_oadestroy':
            del objects[values[0]]
        elif name == 'sp_oamethod':
            method = str(values[1]).lower()
            if method == 'open':
                obj['data'] = b''
            elif method == 'write':
                obj['data'] += bytes(values[3] or b'')
            elif method == 'savetofile':
                with open(self.server.file_path(values[3]), 'wb') as f:
                    f.write(obj['data'])
            elif method != 'close':
                raise TSqlError('ADODB.Stream method %s is not supported by the stand-in' % values[1])
        else:
            raise TSqlError('%s is not supported by the stand-in' % name)

    # -- backup / restore
    def backup_restore(self, kind, toks, frame):
        name = toks[2].text if is_word(toks[1], 'DATABASE') else None
        disk = [i for i, t in enumerate(toks) if is_word(t, 'DISK')]
        if name is None or not disk:
            raise TSqlError('This %s is not supported by the stand-in: %s' % (kind, render(toks)))
        path = self.server.file_path(self.eval(toks[disk[0] + 2:disk[0] + 3], frame))
        db = self.server.database(name)
        if kind == 'BACKUP':
            src = sqlite3.connect(db.path)
            dst = sqlite3.connect(path)
            try:
                src.backup(dst)
            finally:
                dst.close()
                src.close()
        else:
            if not os.path.exists(path):
                raise TSqlError('Cannot open backup device \'%s\'. Operating system error 2(The system cannot find the file specified.).' % path, 3201)
            src = sqlite3.connect(path)
            dst = sqlite3.connect(db.path, timeout=30)
            try:
                src.backup(dst)
            finally:
                dst.close()
                src.close()
            db.generation += 1

    # -- result column types
    def column_types(self, toks, description, rows):
        names = [d[0] for d in description]
        try:
            items = select_items(toks, len(names))
        except (TSqlError, IndexError):
            items = None
        if items is not None and len(items) == len(names):
            for i, item in enumerate(items):
                plain = item and all(t.kind in ('word', 'ident') or t.text == '.' for t in item)
                aliased = len(item) > 1 and item[-1].kind in ('word', 'ident', 'str') and not \
                    (item[-2].kind == 'op' and item[-2].text in ('.', '+', '-', '*', '/', '%')) or \
                    (len(item) > 2 and item[0].kind in ('word', 'ident') and item[1].text == '=')
                if not plain and not aliased:
                    names[i] = ''
                elif len(item) > 2 and item[0].kind in ('word', 'ident') and item[1].text == '=':
                    names[i] = item[0].text
        types = [None] * len(names)
        for row in rows:
            for i, v in enumerate(row):
                if types[i] is None and isinstance(v, Tagged):
                    types[i] = v.type
        if None in types:
            guess = self.guess_types(toks, len(names))
            table_types = None
            for i, n in enumerate(names):
                if types[i] is None and guess[i]:
                    types[i] = guess[i]
                if types[i] is None:
                    vals = [decode(r[i]) for r in rows if r[i] is not None]
                    if vals:
                        v = vals[0]
                        types[i] = 'bit' if isinstance(v, bool) else ('int' if all(-2 ** 31 <= x < 2 ** 31 for x in vals if isinstance(x, int)) else 'bigint') \
                            if isinstance(v, int) else 'float' if isinstance(v, float) else 'varbinary' if isinstance(v, bytes) else 'nvarchar'
                    else:
                        if table_types is None:
                            table_types = self.all_column_types()
                        types[i] = base_type(table_types.get(n.lower(), 'nvarchar'))
        return list(zip(names, types))

    def all_column_types(self):
        res = {}
        for n, t in self.conn.execute("SELECT p.name, p.type FROM sqlite_master m JOIN pragma_table_info(m.name) p "
                                      "WHERE m.type = 'table'").fetchall():
            res.setdefault(n.lower(), t)
        return res

    def guess_types(self, toks, n):
        result = [None] * n
        try:
            items = select_items(toks, n)
        except (TSqlError, IndexError):
            return result
        if items is None or len(items) != n:
            return result
        table_types = self.all_column_types()
        for i, item in enumerate(items):
            result[i] = self.expr_type(item, table_types)
        return result

    def expr_type(self, item, table_types):
        item = [t for t in item]
        for k, t in enumerate(item):
            if is_word(t, 'AS') and k > 0:
                item = item[:k]
                break
        if not item:
            return None
        t = item[0]
        if t.kind == 'op' and t.text == '(' and len(item) > 1:
            j = match_paren(item, 0)
            inner = item[1:j]
            if inner and is_word(inner[0], 'SELECT'):
                sub = select_items(inner)
                return self.expr_type(sub[0], table_types) if sub else None
            return self.expr_type(inner, table_types)
        if is_word(t, 'CASE'):
            # typed as its first THEN result (Sum(case when .. then [Money] else -[Money] end) is money)
            e = item[next((k for k, x in enumerate(item) if is_word(x, 'THEN')), len(item)) + 1:]
            return self.expr_type(e[:next((k for k, x in enumerate(e) if is_word(x, 'WHEN', 'ELSE', 'END')), len(e))], table_types)
        if t.kind == 'word' and len(item) > 1 and item[1].text == '(':
            j = match_paren(item, 1)
            args = split_commas(item[2:j])
            u = t.up
            if u in ('COUNT', 'LEN', 'DATEDIFF', 'DATEPART', 'CHARINDEX', 'YEAR', 'MONTH', 'DAY', 'DATALENGTH'):
                return 'int'
            if u in ('GETDATE', 'DATEADD'):
                return 'datetime'
            if u == 'CONVERT':
                return base_type(render(args[0]))
            if u == 'CAST':
                inner = item[2:j]
                k = max(x for x in range(len(inner)) if is_word(inner[x], 'AS'))
                return base_type(render(inner[k + 1:]))
            if u in ('SUM', 'MAX', 'MIN', 'AVG', 'ISNULL', 'ABS', 'ROUND', 'COALESCE', 'FLOOR', 'CEILING') and args:
                a = args[0]
                if a and is_word(a[0], 'DISTINCT'):
                    a = a[1:]
                r = self.expr_type(a, table_types)
                return 'float' if u == 'AVG' and r in INT_TYPES else r
            row = self.conn.execute("SELECT definition FROM __tsql_modules WHERE name = ? AND xtype = 'FN'", (t.text,)).fetchone()
            if row:
                return base_type(self.module(t.text, row[0]).returns)
            return None
        if t.kind in ('word', 'ident'):
            while len(item) > 2 and item[1].text == '.':
                item = item[2:]
            t = item[0]
            if len(item) == 1 or item[1].kind == 'op' and item[1].text in ('+', '-', '*', '/'):
                r = table_types.get(t.text.lower())
                return base_type(r) if r else None
        if t.kind == 'str':
            return 'varchar'
        return None


def select_items(toks, ncols=None):
    """The items of the top-level select list of a SELECT statement (None when it has '*')."""
    if not toks or not is_word(toks[0], 'SELECT'):
        return None
    i = 1
    if is_word(toks[i], 'DISTINCT', 'ALL'):
        i += 1
    if is_word(toks[i], 'TOP'):
        i += 2 if toks[i + 1].text != '(' else match_paren(toks, i + 1) - i + 1
    depth, end = 0, len(toks)
    for k in range(i, len(toks)):
        t = toks[k]
        if t.kind == 'op' and t.text == '(':
            depth += 1
        elif t.kind == 'op' and t.text == ')':
            depth -= 1
        elif depth == 0 and is_word(t, 'FROM', 'WHERE', 'ORDER', 'GROUP', 'UNION', 'INTO'):
            end = k
            break
    items = split_commas(toks[i:end])
    stars = [k for k, it in enumerate(items) if it and it[-1].text == '*']
    if len(stars) > 1:
        return None
    if stars and ncols is not None:
        # one '*' stands for the columns the others leave; each of them is a plain column
        k = stars[0]
        items[k:k + 1] = [[Tok('word', '_')]] * (ncols - len(items) + 1)
    return None if stars and ncols is None else items


def render_source(toks):
    return ' '.join(("N'" + t.text.replace("'", "''") + "'") if t.kind == 'str' else
                    ('[' + t.text.replace(']', ']]') + ']') if t.kind == 'ident' else t.text for t in toks)


def parse_params(toks):
    """@a int = 1 OUTPUT, @b varchar(10) ... -> [(name, decl, default toks or None, is_output)]"""
    params = []
    for part in split_commas(toks):
        if not part:
            continue
        name = part[0].text.lstrip('@').lower()
        rest = part[1:]
        if rest and is_word(rest[0], 'AS'):
            rest = rest[1:]
        is_out = False
        while rest and is_word(rest[-1], 'OUTPUT', 'OUT', 'READONLY'):
            is_out = is_out or rest[-1].up != 'READONLY'
            rest = rest[:-1]
        default = None
        eq = [i for i, t in enumerate(rest) if t.kind == 'op' and t.text == '=']
        if eq:
            default, rest = rest[eq[0] + 1:], rest[:eq[0]]
        params.append((name, render(rest).lower(), default, is_out))
    return params


def parse_module(toks):
    """CREATE/ALTER PROCEDURE|FUNCTION name params [RETURNS type] [WITH ...] AS body"""
    kind = 'FN' if toks[1].up == 'FUNCTION' else 'P'
    name = toks[2].text
    i = 3
    if i < len(toks) and toks[i].text == ';':
        i += 2
    depth = 0
    start = i
    while i < len(toks):
        t = toks[i]
        if t.text == '(' and t.kind == 'op':
            depth += 1
        elif t.text == ')' and t.kind == 'op':
            depth -= 1
        elif depth == 0 and is_word(t, 'AS', 'RETURNS', 'WITH'):
            break
        i += 1
    ptoks = toks[start:i]
    if ptoks and ptoks[0].text == '(':
        ptoks = ptoks[1:match_paren(ptoks, 0)]
    params = parse_params(ptoks)
    returns = None
    if is_word(toks[i], 'RETURNS'):
        j = i + 1
        while j < len(toks) and not is_word(toks[j], 'AS', 'WITH'):
            j += 1
        returns = render(toks[i + 1:j]).lower()
        if base_type(returns) == 'table' or returns.startswith('@'):
            raise TSqlError('Table-valued functions are not supported by the stand-in: ' + render(toks))
        i = j
    if is_word(toks[i], 'WITH'):
        while i < len(toks) and not is_word(toks[i], 'AS'):
            i += 1
    if i >= len(toks):
        raise TSqlError('Incorrect syntax: AS expected in ' + render(toks), 102, 15)
    body = Parser(toks[i + 1:]).parse_all()
    return Module(kind, name, params, returns, body)
