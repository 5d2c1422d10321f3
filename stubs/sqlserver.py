#!/usr/bin/env python3
"""Stand-in for InsERT GT's SQL Server, for running and testing the parser installer here.
It speaks TDS 7.4 on 127.0.0.1 to System.Data.SqlClient (PRELOGIN without TLS, LOGIN7, SQL
batches and sp_executesql RPC calls) and runs the SQL in SQLite, one file DATA/<database>.db a
database. sys.databases lists those files. --seed runs a script's "-- database: NAME" sections
for each database that has no file yet."""
import argparse, os, re, socketserver, sqlite3, struct

arg = argparse.ArgumentParser()
arg.add_argument('--port', type=int, default=1433)
arg.add_argument('--data', default='data')
arg.add_argument('--seed')
arg.add_argument('--user', default='sa')
arg.add_argument('--password', default='demo')
A = arg.parse_args()
COLLATION = bytes.fromhex('0904d00034')


def path(db):
    return os.path.join(A.data, db + '.db')


def bvar(s):
    return bytes([len(s)]) + s.encode('utf-16le')


def token(kind, body):
    return bytes([kind]) + struct.pack('<H', len(body)) + body


def done(kind, status, count=0):
    return struct.pack('<BHHQ', kind, status, 0, count)


def error(number, level, text):
    return token(0xAA, struct.pack('<iBBH', number, 1, level, len(text)) + text.encode('utf-16le')
                 + bvar('stub') + bvar('') + struct.pack('<i', 1))


def columns(description, rows):
    """COLMETADATA and ROW tokens, each column typed by its first value that is not NULL."""
    meta, kinds = struct.pack('<BH', 0x81, len(description)), []
    for i, d in enumerate(description):
        kind = next((type(r[i]) for r in rows if r[i] is not None), str)
        if kind is int:
            size = 4 if all(r[i] is None or -2**31 <= r[i] < 2**31 for r in rows) else 8
            kinds.append((b'\x26' + bytes([size]), lambda v, s=size: bytes([s]) + v.to_bytes(s, 'little', signed=True)))
        elif kind is float:
            kinds.append((b'\x6d\x08', lambda v: b'\x08' + struct.pack('<d', v)))
        elif kind is bytes:
            kinds.append((b'\xa5\x40\x1f', lambda v: struct.pack('<H', len(v)) + v))
        else:
            kinds.append((b'\xe7\x40\x1f' + COLLATION, lambda v: struct.pack('<H', len(str(v)) * 2) + str(v).encode('utf-16le')))
        meta += struct.pack('<IH', 0, 1) + kinds[-1][0] + bvar(d[0])
    for r in rows:
        meta += b'\xd1' + b''.join((b'\xff\xff' if t[0][0] in (0xA5, 0xE7) else b'\x00') if v is None else t[1](v)
                                   for v, t in zip(r, kinds))
    return meta


def value(d, pos):
    """Reads one RPC parameter's TYPE_INFO and value; returns the value and the next position."""
    kind = d[pos]
    if kind in (0x26, 0x68, 0x6D):  # INTN, BITN, FLTN
        size = d[pos + 2]
        raw, pos = d[pos + 3:pos + 3 + size], pos + 3 + size
        if not size:
            return None, pos
        return (struct.unpack('<d' if size == 8 else '<f', raw)[0] if kind == 0x6D
                else int.from_bytes(raw, 'little', signed=True)), pos
    text = kind in (0xE7, 0xEF, 0xA7, 0xAF)
    maxlen, pos = struct.unpack_from('<H', d, pos + 1)[0], pos + 3 + (5 if text else 0)
    if maxlen == 0xFFFF:  # (max) types come in chunks
        total, pos, raw = struct.unpack_from('<Q', d, pos)[0], pos + 8, b''
        if total == 2**64 - 1:
            return None, pos
        while True:
            size, pos = struct.unpack_from('<I', d, pos)[0], pos + 4
            if not size:
                break
            raw, pos = raw + d[pos:pos + size], pos + size
    else:
        size, pos = struct.unpack_from('<H', d, pos)[0], pos + 2
        if size == 0xFFFF:
            return None, pos
        raw, pos = d[pos:pos + size], pos + size
    if not text:
        return raw, pos
    return raw.decode('utf-16le' if kind in (0xE7, 0xEF) else 'cp1250'), pos


class Session(socketserver.StreamRequestHandler):
    def receive(self):
        kind, data = None, b''
        while True:
            head = self.rfile.read(8)
            if len(head) < 8:
                return None, None
            kind, data = head[0], data + self.rfile.read(struct.unpack('>H', head[2:4])[0] - 8)
            if head[1] & 1:
                return kind, data

    def send(self, data):
        chunks = [data[i:i + 4088] for i in range(0, len(data), 4088)] or [b'']
        for n, chunk in enumerate(chunks):
            last = n == len(chunks) - 1
            self.wfile.write(struct.pack('>BBHHBB', 4, last, len(chunk) + 8, 0, n + 1, 0) + chunk)

    def handle(self):
        self.db = None
        while True:
            kind, data = self.receive()
            if kind is None:
                return
            if kind == 0x12:
                self.send(struct.pack('>BHHBHHBHHB', 0, 16, 6, 1, 22, 1, 4, 23, 1, 0xFF) + bytes([16, 0, 0, 0, 0, 0, 2, 0]))
            elif kind == 0x10:
                self.login(data)
            elif kind == 0x01:
                self.run(data[struct.unpack_from('<I', data)[0]:].decode('utf-16le'), {}, False)
            elif kind == 0x03:
                self.call(data)
            elif kind == 0x06:
                self.send(done(0xFD, 0x20))

    def login(self, d):
        def field(at):
            offset, size = struct.unpack_from('<HH', d, at)
            return d[offset:offset + 2 * size]
        password = bytes((((b ^ 0xA5) >> 4) | ((b ^ 0xA5) << 4)) & 0xFF for b in field(44)).decode('utf-16le')
        user, database = field(40).decode('utf-16le'), field(68).decode('utf-16le') or 'master'
        if struct.unpack_from('<H', d, 80)[0] or (user, password) != (A.user, A.password):
            return self.send(error(18456, 14, "Login failed for user '%s'." % user) + done(0xFD, 2))
        if database != 'master' and not os.path.exists(path(database)):
            return self.send(error(4060, 11, 'Cannot open database "%s" requested by the login. The login failed.' % database)
                             + done(0xFD, 2))
        self.db = sqlite3.connect(':memory:' if database == 'master' else path(database), isolation_level=None)
        self.db.execute("ATTACH ':memory:' AS sys")
        self.db.execute('CREATE TABLE sys.databases (name TEXT)')
        self.send(token(0xE3, b'\x01' + bvar(database) + bvar('master'))
                  + token(0xE3, b'\x07\x05' + COLLATION + b'\x00')
                  + token(0xE3, b'\x04' + bvar('4096') + bvar('4096'))
                  + token(0xAD, b'\x01' + bytes.fromhex('74000004') + bvar('stub') + bytes([16, 0, 0, 0]))
                  + done(0xFD, 0))

    def call(self, d):
        pos = struct.unpack_from('<I', d)[0]
        size = struct.unpack_from('<H', d, pos)[0]
        pos += 2 + (2 if size == 0xFFFF else 2 * size) + 2  # sp_executesql, by id or by name, and the option flags
        params = []
        while pos < len(d):
            name = d[pos + 1:pos + 1 + 2 * d[pos]].decode('utf-16le')
            v, pos = value(d, pos + 2 + 2 * d[pos])
            params.append((name, v))
        self.run(params[0][1], {n[1:]: v for n, v in params[2:]}, True)

    def run(self, sql, params, proc):
        end, more = (0xFF, 1) if proc else (0xFD, 0)  # inside a procedure: DONEINPROC, more to come
        try:
            self.db.execute('DELETE FROM sys.databases')
            self.db.executemany('INSERT INTO sys.databases VALUES (?)',
                                [('master',)] + [(f[:-3],) for f in os.listdir(A.data) if f.endswith('.db')])
            cursor = self.db.execute(sql, params)
            if cursor.description:
                rows = cursor.fetchall()
                reply = columns(cursor.description, rows) + done(end, 0x10 | more, len(rows))
            else:
                reply = done(end, 0x10 | more, max(cursor.rowcount, 0))
        except sqlite3.Error as e:
            reply = error(50000, 16, str(e)) + done(end, 0x02 | more)
        self.send(reply + (b'\x79' + struct.pack('<i', 0) + done(0xFE, 0) if proc else b''))


os.makedirs(A.data, exist_ok=True)
if A.seed:
    for name, script in re.findall(r'^-- database: (\S+)\n(.*?)(?=^-- database:|\Z)', open(A.seed, encoding='utf-8').read(), re.M | re.S):
        if not os.path.exists(path(name)):
            sqlite3.connect(path(name)).executescript(script).close()
socketserver.ThreadingTCPServer.allow_reuse_address = True
socketserver.ThreadingTCPServer.daemon_threads = True
socketserver.ThreadingTCPServer(('127.0.0.1', A.port), Session).serve_forever()
