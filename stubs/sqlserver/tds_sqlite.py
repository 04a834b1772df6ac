#!/usr/bin/env python3
"""SQL Server stand-in: a small TDS 7.4 listener on 127.0.0.1 that runs the project's T-SQL
statements on a SQLite database file (one SQLite connection per client connection).

Only what the console's and the agent's System.Data.SqlClient traffic needs: PRELOGIN without
encryption, LOGIN7 (any SQL login is accepted), SQL batches, RPC sp_executesql with parameters,
transaction-manager requests (begin/commit/rollback), typed result sets, row counts, ERROR tokens,
connection reset from the pool and attention. The T-SQL forms the project uses are rewritten for
SQLite: IF <cond> [BEGIN ... END], glued statements, @@IDENTITY, DECLARE/SELECT @v = ...,
CURRENT_TIMESTAMP, dbo. prefixes, case-insensitive text, 'True'/'False' into bit, and the DDL of
CREATE TABLE with IDENTITY, constraints, defaults and foreign keys, and of CREATE TRIGGER.

    python3 stubs/sqlserver/tds_sqlite.py --port 14330 --db /tmp/deploy.db
"""
import argparse, datetime, functools, re, signal, socketserver, sqlite3, struct, threading

COLLATION = bytes.fromhex("0904d00034")          # Latin1_General_CI_AS, as SQL Server announces it
PACKET = 4096
SELECT_CMD, CURCMD = 0xC1, {"INSERT": 0xC3, "DELETE": 0xC4, "UPDATE": 0xC5}


# ---------------------------------------------------------------- value conversions (SQL Server's)
def parse_date(v):
    """A datetime from the text forms the project writes (ISO, US and German), else None."""
    if isinstance(v, datetime.datetime):
        return v
    s = v.decode() if isinstance(v, bytes) else str(v)
    s = s.strip()
    if s == "":
        return datetime.datetime(1900, 1, 1)
    try:
        return datetime.datetime.fromisoformat(s)
    except ValueError:
        pass
    for f in ("%m/%d/%Y %I:%M:%S %p", "%m/%d/%Y %H:%M:%S", "%m/%d/%Y", "%d.%m.%Y %H:%M:%S", "%d.%m.%Y", "%Y%m%d"):
        try:
            return datetime.datetime.strptime(s, f)
        except ValueError:
            pass
    return None


def date_text(d):
    s = d.strftime("%Y-%m-%d %H:%M:%S")
    return s + ".%03d" % (d.microsecond // 1000) if d.microsecond else s


def to_int(v):
    if v is None or isinstance(v, int):
        return v
    try:
        s = (v.decode() if isinstance(v, bytes) else str(v)).strip()
        return int(float(s)) if s else 0
    except ValueError:
        return v


def to_bit(v):
    if isinstance(v, (bytes, str)):
        s = (v.decode() if isinstance(v, bytes) else v).strip().lower()
        if s in ("true", "false", ""):
            return int(s == "true")
    v = to_int(v)
    return int(v != 0) if isinstance(v, (int, float)) else v


def to_datetime_text(v, date_only=False):
    if v is None:
        return None
    d = parse_date(v)
    return v if d is None else d.strftime("%Y-%m-%d") if date_only else date_text(d)


def sql_type(decl):
    """The wire type of a declared column type: int, bigint, bit, datetime, float or nvarchar."""
    d = (decl or "").lower().split("(")[0].strip()
    if d in ("int", "integer", "smallint", "tinyint"):
        return "int"
    if d in ("bigint", "bit", "float"):
        return d
    if d in ("datetime", "smalldatetime", "date", "datetime2"):
        return "datetime"
    if d in ("real", "decimal", "numeric", "money"):
        return "float"
    return "nvarchar"


def collate_ci(a, b):
    """SQL Server's default collation: case-insensitive, trailing blanks ignored."""
    a, b = a.rstrip(" ").casefold(), b.rstrip(" ").casefold()
    return (a > b) - (a < b)


@functools.lru_cache(4096)
def date_key(s):
    d = parse_date(s)
    return (0, date_text(d)) if d else (1, s)


def collate_dt(a, b):
    """datetime columns compare as dates, whatever text form a value or a literal has."""
    a, b = date_key(a), date_key(b)
    return (a > b) - (a < b)


TYPE_NAMES = ("int", "integer", "smallint", "tinyint", "bigint", "bit", "float", "real", "decimal", "numeric",
              "money", "datetime", "smalldatetime", "date", "datetime2")
# Values read from declared columns come back tagged with their declared type. Text columns stay plain
# str: sqlite3 calls no converter for a zero-length value, so a tagged '' would read as NULL.
for _t in TYPE_NAMES:
    sqlite3.register_converter(_t, lambda b, t=_t: ("#tag", sql_type(t), b))


def plain(v):
    """A tagged value as a plain Python value."""
    if not isinstance(v, tuple):
        return v
    t, raw = v[1], v[2]
    if t in ("int", "bigint", "bit"):
        return to_int(raw)
    if t == "float":
        return float(raw)
    return raw.decode()


# ---------------------------------------------------------------- T-SQL tokens and statements
TOKEN = re.compile(r"""(?P<ws>\s+|--[^\n]*|/\*.*?\*/)|(?P<str>[Nn]?'(?:[^']|'')*')|(?P<br>\[[^\]]*\])
    |(?P<dq>"[^"]*")|(?P<var>@@?\w+)|(?P<num>\d+(?:\.\d*)?)|(?P<id>\w+)|(?P<op><>|!=|<=|>=|\|\||.)""", re.S | re.X)
STARTS = {"SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "SET", "IF", "ELSE", "BEGIN", "END", "CREATE",
          "ALTER", "DROP"}


class Tok:
    __slots__ = ("kind", "text", "up")

    def __init__(self, kind, text):
        self.kind, self.text = kind, text
        self.up = text.upper() if kind == "id" else ""

    def name(self):
        """An identifier's name without brackets or quotes."""
        return self.text[1:-1] if self.kind in ("br", "dq") else self.text


def tokenize(sql):
    return [Tok(m.lastgroup, m.group()) for m in TOKEN.finditer(sql) if m.lastgroup != "ws"]


def split_statement(toks, i):
    """The tokens of one statement from i on; stops at ';' or where the next statement begins."""
    start, depth, case, values = i, 0, 0, False
    first = toks[i].up
    while i < len(toks):
        t = toks[i]
        if t.text == "(":
            depth += 1
        elif t.text == ")":
            depth -= 1
        elif depth == 0 and t.text == ";":
            break
        elif t.up == "CASE":
            case += 1
        elif t.up == "END" and case:
            case -= 1
        elif t.up == "ELSE" and case:
            pass
        elif t.up == "VALUES":
            values = True
        elif depth == 0 and i > start and t.up in STARTS:
            prev = toks[i - 1].up
            if t.up == "SELECT" and ((first == "INSERT" and not values) or prev in ("UNION", "ALL", "EXCEPT", "INTERSECT")):
                pass
            elif t.up == "SET" and (first == "UPDATE" or prev in ("DELETE", "UPDATE")):
                pass
            elif t.up in ("DELETE", "UPDATE") and prev == "ON":
                pass
            else:
                break
        i += 1
    return toks[start:i], i


def parse_block(toks, i=0, in_block=False):
    """A list of ('sql', tokens) / ('if', cond, then, else) / ('block', list) items."""
    out = []
    while i < len(toks):
        t = toks[i]
        if t.text == ";":
            i += 1
        elif t.up == "END" and in_block:
            return out, i + 1
        else:
            item, i = parse_one(toks, i)
            out.append(item)
    return out, i


def parse_one(toks, i):
    t = toks[i]
    if t.up == "BEGIN":
        body, i = parse_block(toks, i + 1, True)
        return ("block", body), i
    if t.up == "IF":
        j, depth = i + 1, 0
        while j < len(toks) and not (depth == 0 and toks[j].up in STARTS - {"IF"}):
            depth += (toks[j].text == "(") - (toks[j].text == ")")
            j += 1
        cond = toks[i + 1:j]
        while j < len(toks) and toks[j].text == ";":
            j += 1
        then, j = parse_one(toks, j) if j < len(toks) else (("block", []), j)
        k = j
        while k < len(toks) and toks[k].text == ";":
            k += 1
        other = None
        if k < len(toks) and toks[k].up == "ELSE":
            other, j = parse_one(toks, k + 1)
        return ("if", cond, then, other), j
    stmt, i = split_statement(toks, i)
    return ("sql", stmt), i


def render(toks, rowcount=0):
    """SQLite text of T-SQL tokens; @variables become lower-case named parameters."""
    out, skip = [], 0
    for n, t in enumerate(toks):
        if skip:
            skip -= 1
            continue
        if t.kind in ("id", "br") and t.name().lower() == "dbo" and n + 1 < len(toks) and toks[n + 1].text == ".":
            skip = 1
            continue
        u = t.up
        if t.kind == "var":
            v = t.text.upper()
            out.append("last_insert_rowid()" if v == "@@IDENTITY" else str(rowcount) if v == "@@ROWCOUNT"
                       else t.text.lower())
        elif u == "SCOPE_IDENTITY":
            out.append("last_insert_rowid")
        elif u in ("CURRENT_TIMESTAMP", "GETDATE"):
            out.append("(datetime('now','localtime'))")
            if u == "GETDATE":
                skip = 2
        elif u in ("CLUSTERED", "NONCLUSTERED"):
            pass
        elif t.kind == "str" and t.text[0] in "Nn":
            out.append(t.text[1:])
        else:
            out.append(t.text)
    return " ".join(out)


def name_select_items(toks):
    """SELECT t.col, ... FROM: such an item gets AS col, so that ORDER BY col finds it as in SQL Server
    (SQLite calls col ambiguous when two of the joined tables have it)."""
    out, depth = [], 0
    for n, t in enumerate(toks):
        depth += (t.text == "(") - (t.text == ")")
        if depth == 0 and t.up == "FROM":
            return out + toks[n:]
        out.append(t)
        if (depth == 0 and t.kind in ("id", "br") and n >= 3 and toks[n - 1].text == "." and n + 1 < len(toks)
                and (toks[n - 3].text == "," or toks[n - 3].up in ("SELECT", "DISTINCT"))
                and (toks[n + 1].text == "," or toks[n + 1].up == "FROM")):
            out += [Tok("id", "AS"), t]
    return out


def rewrite_create_table(toks):
    """CREATE TABLE in T-SQL -> SQLite: IDENTITY -> INTEGER PRIMARY KEY AUTOINCREMENT, text columns
    case-insensitive, datetime columns compared as dates, (max) and ON [PRIMARY] dropped.
    Returns (tokens, table name)."""
    op = next(n for n, t in enumerate(toks) if t.text == "(")
    head, body, depth, items, cur = toks[:op], [], 0, [], []
    table = [t.name() for t in head if t.kind != "op"][-1]
    for n in range(op + 1, len(toks)):
        t = toks[n]
        depth += (t.text == "(") - (t.text == ")")
        if depth < 0:
            break
        if depth == 0 and t.text == ",":
            items.append(cur)
            cur = []
        else:
            cur.append(t)
    items.append(cur)
    ident = None
    for it in items:
        if any(t.up == "IDENTITY" for t in it):
            ident = it[0].name().lower()
    for it in items:
        if not it:
            continue
        if it[0].up in ("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK"):
            if ident and any(t.up == "PRIMARY" for t in it):
                o = next(n for n, t in enumerate(it) if t.text == "(")
                cols = [t.name().lower() for t in it[o + 1:it.index(next(t for t in it[o:] if t.text == ")"))]
                        if t.kind in ("id", "br", "dq") and t.up not in ("ASC", "DESC")]
                if cols == [ident]:
                    it.clear()
            body.append(it)
            continue
        name, rest = it[0], it[1:]
        if name.name().lower() == ident:
            k, out = 0, [name, Tok("id", "INTEGER"), Tok("id", "PRIMARY"), Tok("id", "KEY"), Tok("id", "AUTOINCREMENT")]
            while k < len(rest):
                if rest[k].up == "IDENTITY" and k + 1 < len(rest) and rest[k + 1].text == "(":
                    k = next(j for j in range(k, len(rest)) if rest[j].text == ")") + 1
                    continue
                if rest[k].up == "CONSTRAINT" and k + 2 < len(rest) and rest[k + 2].up == "PRIMARY":
                    k += 2
                    continue
                if rest[k].up in ("PRIMARY", "KEY", "IDENTITY", "INT", "INTEGER", "BIGINT") or rest[k].text in ("[int]", "[bigint]"):
                    k += 1
                    continue
                out.append(rest[k])
                k += 1
            body.append(out)
            continue
        typ = Tok("id", rest[0].name()) if rest else Tok("id", "")
        out, k = [name, typ], 1
        if k < len(rest) and rest[k].text == "(":
            j = next(j for j in range(k, len(rest)) if rest[j].text == ")")
            if rest[k + 1].up != "MAX":
                out += rest[k:j + 1]
            k = j + 1
        collation = {"nvarchar": "CI", "datetime": "DT"}.get(sql_type(typ.text))
        if collation:
            out += [Tok("id", "COLLATE"), Tok("id", collation)]
        body.append(out + rest[k:])
    toks = head + [Tok("op", "(")]
    for n, it in enumerate([b for b in body if b]):
        toks += ([Tok("op", ",")] if n else []) + it
    return toks + [Tok("op", ")")], table


def refresh_triggers(db, table):
    """Triggers that convert written values the way SQL Server does ('True' -> 1, '' -> 0, dates)."""
    sets = []
    for col, decl, pk in db.execute("SELECT name, type, pk FROM pragma_table_info(?)", (table,)).fetchall():
        t, q = sql_type(decl), '"%s"' % col
        fn = None if pk else {"int": "ts_int", "bigint": "ts_int", "bit": "ts_bit", "datetime": "ts_date"}.get(t)
        if fn:
            sets.append("%s=%s(%s%s)" % (q, fn, q, ",1" if decl.lower() == "date" else ""))
    for kind in ("INSERT", "UPDATE"):
        db.execute('DROP TRIGGER IF EXISTS "%s__%s"' % (table, kind))
        if sets:
            db.execute('CREATE TRIGGER "%s__%s" AFTER %s ON "%s" BEGIN UPDATE "%s" SET %s WHERE rowid=NEW.rowid; END'
                       % (table, kind, kind, table, table, ",".join(sets)))


def rewrite_create_trigger(db, toks):
    """CREATE TRIGGER name ON table AFTER|FOR event AS statements (T-SQL: once a statement, the rows
    written in the table inserted / deleted) -> a SQLite trigger FOR EACH ROW, in which inserted and
    deleted are the one row NEW / OLD. Returns the SQLite text."""
    on = next(n for n, t in enumerate(toks) if t.up == "ON")
    at = next(n for n, t in enumerate(toks) if t.up == "AS")
    table, event = toks[on + 1].name(), toks[at - 1].up
    cols = [c for (c,) in db.execute("SELECT name FROM pragma_table_info(?)", (table,))]
    if not cols:
        raise SqlError(208, "Invalid object name '%s'." % table)
    body = []
    for n, t in enumerate(toks[at + 1:], at + 1):
        row = {"INSERTED": "NEW", "DELETED": "OLD"}.get(t.up)
        if row and toks[n - 1].up in ("FROM", "JOIN"):
            t = Tok("op", "(SELECT %s) AS %s" % (", ".join('%s."%s" AS "%s"' % (row, c, c) for c in cols), t.text))
        body.append(t)
    items = parse_block(body)[0]
    while len(items) == 1 and items[0][0] == "block":    # AS BEGIN ... END
        items = items[0][1]
    if any(it[0] != "sql" for it in items):
        raise SqlError(50000, "stand-in: only plain statements in a trigger")
    return 'CREATE TRIGGER "%s" AFTER %s ON "%s" FOR EACH ROW BEGIN %s; END' % (
        toks[on - 1].name(), event, table, "; ".join(render(it[1]) for it in items))


# ---------------------------------------------------------------- errors as SQL Server words them
class SqlError(Exception):
    def __init__(self, number, msg, cls=16):
        super().__init__(msg)
        self.number, self.msg, self.cls = number, msg, cls


def map_error(db, e):
    m = str(e)
    r = re.match(r"UNIQUE constraint failed: (\w+)\.(\w+)((?:, \w+\.\w+)*)", m)
    if r:
        table = r.group(1)
        cols = [r.group(2).lower()] + [c.split(".")[1].lower() for c in r.group(3).split(", ") if c]
        sql = plain((db.execute("SELECT sql FROM sqlite_master WHERE type='table' AND name=?", (table,)).fetchone() or [""])[0])
        kind, name = "UNIQUE KEY", "UQ__%s" % table
        for c in re.finditer(r'CONSTRAINT\s+[\["]?(\w+)[\]"]?\s+(UNIQUE|PRIMARY\s+KEY)\s*\(([^)]*)\)', sql, re.I):
            names = [re.sub(r'[\["\]]|\s+(ASC|DESC)$', "", x.strip(), flags=re.I).lower() for x in c.group(3).split(",")]
            if names == cols:
                kind, name = ("PRIMARY KEY" if c.group(2).upper().startswith("P") else "UNIQUE KEY"), c.group(1)
        return SqlError(2627, "Violation of %s constraint '%s'. Cannot insert duplicate key in object 'dbo.%s'."
                        % (kind, name, table), 14)
    r = re.match(r"NOT NULL constraint failed: (\w+)\.(\w+)", m)
    if r:
        return SqlError(515, "Cannot insert the value NULL into column '%s', table 'dbo.%s'; column does not "
                             "allow nulls. INSERT fails." % (r.group(2), r.group(1)))
    for pat, num, text in ((r"FOREIGN KEY constraint failed", 547, "The statement conflicted with a FOREIGN KEY constraint."),
                           (r"no such table: (?:\w+\.)?(\w+)", 208, "Invalid object name '%s'."),
                           (r"no such column: (?:\w+\.)?(\w+)", 207, "Invalid column name '%s'."),
                           (r'(?:table|trigger) [\["]?(\w+)[\]"]? already exists', 2714, "There is already an object named '%s' in the database."),
                           (r"duplicate column name: (\w+)", 2705, "Column names in each table must be unique. Column name '%s' is specified more than once."),
                           (r"near \"([^\"]*)\": syntax error", 102, "Incorrect syntax near '%s'.")):
        r = re.search(pat, m)
        if r:
            return SqlError(num, text % r.groups() if r.groups() else text)
    return SqlError(50000, m)


# ---------------------------------------------------------------- running a batch on SQLite
class Session:
    def __init__(self, path):
        self.db = sqlite3.connect(path, timeout=30, isolation_level=None, detect_types=sqlite3.PARSE_DECLTYPES,
                                  check_same_thread=False)
        self.db.create_collation("CI", collate_ci)
        self.db.create_collation("DT", collate_dt)
        self.db.create_function("ts_int", 1, to_int, deterministic=True)
        self.db.create_function("ts_bit", 1, to_bit, deterministic=True)
        self.db.create_function("ts_date", 1, to_datetime_text, deterministic=True)
        self.db.create_function("ts_date", 2, to_datetime_text, deterministic=True)
        self.db.execute("PRAGMA foreign_keys=ON")
        self.tx, self.pending, self.wrote = 0, False, False

    def rollback(self):
        self.pending = False
        if self.db.in_transaction:
            self.db.execute("ROLLBACK")

    def begin_for(self, write):
        """A client transaction starts on SQLite at its first statement: reads take a snapshot, the
        first write takes the write lock (waiting for other writers) and a fresh snapshot."""
        if not self.pending:
            return
        if not self.db.in_transaction:
            self.db.execute("BEGIN IMMEDIATE" if write else "BEGIN")
            self.wrote = write
        elif write and not self.wrote:
            self.db.execute("COMMIT")
            self.db.execute("BEGIN IMMEDIATE")
            self.wrote = True

    def run(self, text, params, out, in_proc):
        """Runs a T-SQL batch; writes result, ERROR and DONE tokens to out."""
        self.vars, self.rowcount, self.out, self.in_proc = dict(params), 0, out, in_proc
        try:
            toks = tokenize(text)
            if [t.up for t in toks[:2]] == ["CREATE", "TRIGGER"]:     # a trigger is its batch, to the end
                self.run_items([("sql", toks)])
            else:
                self.run_items(parse_block(toks)[0])
        except Exception as e:
            e = e if isinstance(e, SqlError) else SqlError(50000, "stand-in: %r" % e)
            out += error_token(e.number, e.cls, e.msg) + done(0x02 | 0x01, 0, 0, in_proc)

    def run_items(self, items):
        for item in items:
            if item[0] == "block":
                self.run_items(item[1])
            elif item[0] == "if":
                if self.query("SELECT CASE WHEN " + render(item[1], self.rowcount) + " THEN 1 ELSE 0 END")[0][0]:
                    self.run_items([item[2]])
                elif item[3]:
                    self.run_items([item[3]])
            elif item[1]:
                self.run_statement(item[1])

    def query(self, sql):
        try:
            cur = self.db.execute(sql, self.vars)
        except sqlite3.Error as e:
            raise map_error(self.db, e)
        rows = cur.fetchall() if cur.description else None
        return [[plain(v) for v in r] for r in rows]

    def run_statement(self, toks):
        kw = toks[0].up
        if kw == "DECLARE":
            for n, t in enumerate(toks):
                if t.kind == "var" and (n == 1 or toks[n - 1].text == ","):
                    self.vars[t.text[1:].lower()] = None
            return
        if kw == "SET":
            return
        if kw == "SELECT" and len(toks) > 2 and toks[1].kind == "var" and toks[2].text == "=":
            return self.assign(toks)
        table = None
        if kw == "CREATE" and len(toks) > 1 and toks[1].up == "TABLE":
            toks, table = rewrite_create_table(toks)
        elif kw == "CREATE" and len(toks) > 1 and toks[1].up == "TRIGGER":
            toks = [Tok("op", rewrite_create_trigger(self.db, toks))]
        elif kw == "ALTER" and len(toks) > 2:
            table = toks[2].name() if toks[2].name().lower() != "dbo" else toks[4].name()
            add = next((n for n, t in enumerate(toks) if t.up == "ADD"), None)
            commas = [n for n, t in enumerate(toks) if t.text == "," and add and n > add and
                      sum((x.text == "(") - (x.text == ")") for x in toks[add:n]) == 0]
            if commas:      # ALTER TABLE t ADD a ..., b ...: one column at a time
                for s, e in zip([add] + commas, commas + [len(toks)]):
                    self.run_statement(toks[:add + 1] + toks[s + 1:e])
                return
        if kw == "SELECT":
            toks = name_select_items(toks)
        if toks[-1].text.upper() == "[PRIMARY]" and toks[-2].up == "ON":
            toks = toks[:-2]
        try:
            self.begin_for(kw != "SELECT")
            cur = self.db.execute(render(toks, self.rowcount), self.vars)
            rows = cur.fetchall() if cur.description else None
        except sqlite3.IntegrityError as e:   # statement-level error: the batch and the transaction go on
            err = map_error(self.db, e)
            self.out += error_token(err.number, err.cls, err.msg) + done(0x02 | 0x01, 0, 0, self.in_proc)
            self.rowcount = 0
            return
        except sqlite3.Error as e:
            raise map_error(self.db, e)
        if table:
            refresh_triggers(self.db, table)
        if rows is not None:
            self.out += result_set(cur.description, rows, self.db)
            self.rowcount = len(rows)
            self.out += done(0x10 | 0x01, SELECT_CMD, len(rows), self.in_proc)
        elif kw in CURCMD:
            self.rowcount = max(cur.rowcount, 0)
            self.out += done(0x10 | 0x01, CURCMD[kw], self.rowcount, self.in_proc)
        else:
            self.rowcount = 0
            self.out += done(0x01, 0, 0, self.in_proc)

    def assign(self, toks):
        """SELECT @a = expr [, @b = expr] [FROM ...]: the last row's values go to the variables."""
        names, exprs, cur, depth, n = [], [], None, 0, 1
        while n < len(toks):
            t = toks[n]
            depth += (t.text == "(") - (t.text == ")")
            if depth == 0 and t.up == "FROM":
                break
            if depth == 0 and (n == 1 or t.text == ","):
                if t.text == ",":
                    n += 1
                names.append(toks[n].text[1:].lower())
                cur = []
                exprs.append(cur)
                n += 2
                continue
            cur.append(t)
            n += 1
        sql = "SELECT " + ", ".join(render(e, self.rowcount) for e in exprs) + " " + render(toks[n:], self.rowcount)
        rows = self.query(sql)
        if rows:
            self.vars.update(zip(names, rows[-1]))
        self.rowcount = len(rows)


# ---------------------------------------------------------------- TDS tokens
def us(s):
    b = s.encode("utf-16-le")
    return struct.pack("<H", len(s)) + b


def b_varchar(s):
    return bytes([len(s)]) + s.encode("utf-16-le")


def done(status, curcmd, count, in_proc=False):
    return struct.pack("<BHHQ", 0xFF if in_proc else 0xFD, status, curcmd, count)


def error_token(number, cls, msg, token=0xAA):
    body = struct.pack("<iBB", number, 1, cls) + us(msg) + b_varchar("SQLSTUB") + b_varchar("") + struct.pack("<i", 1)
    return struct.pack("<BH", token, len(body)) + body


def envchange(kind, new, old=b""):
    """ENVCHANGE with B_VARCHAR (str) or B_VARBYTE (bytes) values."""
    body = bytes([kind]) + b"".join(b_varchar(v) if isinstance(v, str) else bytes([len(v)]) + v for v in (new, old))
    return struct.pack("<BH", 0xE3, len(body)) + body


def column_types(desc, rows, db):
    types = []
    for c, d in enumerate(desc):
        t = None
        for r in rows:
            v = r[c]
            if v is None:
                continue
            t = v[1] if isinstance(v, tuple) else "float" if isinstance(v, float) else "int" if isinstance(v, int) else "nvarchar"
            break
        if t is None:   # no value to tell: the declared type of a column of that name
            hit = db.execute("SELECT p.type FROM sqlite_master m, pragma_table_info(m.name) p WHERE m.type='table' "
                             "AND p.name=? COLLATE NOCASE", (d[0],)).fetchone()
            t = sql_type(plain(hit[0])) if hit else "nvarchar"
        vals = [plain(r[c]) for r in rows]
        if t == "int" and any(isinstance(v, int) and not -2**31 <= v < 2**31 for v in vals):
            t = "bigint"
        if t == "nvarchar" and any(v is not None and len(str(v)) > 4000 for v in vals):
            t = "nvarchar(max)"
        types.append(t)
    return types


TYPEINFO = {"int": b"\x26\x04", "bigint": b"\x26\x08", "bit": b"\x68\x01", "float": b"\x6d\x08",
            "datetime": b"\x6f\x08", "nvarchar": b"\xe7\x40\x1f" + COLLATION, "nvarchar(max)": b"\xe7\xff\xff" + COLLATION}


def value_bytes(t, v):
    v = plain(v)
    if t in ("nvarchar", "nvarchar(max)"):
        if v is None:
            return b"\xff\xff" if t == "nvarchar" else b"\xff" * 8
        b = (v.decode("utf-8", "replace") if isinstance(v, bytes) else str(v)).encode("utf-16-le")
        if t == "nvarchar":
            return struct.pack("<H", len(b)) + b
        return struct.pack("<Q", len(b)) + (struct.pack("<I", len(b)) + b if b else b"") + b"\0\0\0\0"
    try:
        if v is None:
            return b"\0"
        if t == "int":
            return b"\x04" + struct.pack("<i", to_int(v))
        if t == "bigint":
            return b"\x08" + struct.pack("<q", to_int(v))
        if t == "bit":
            return b"\x01" + bytes([to_bit(v)])
        if t == "float":
            return b"\x08" + struct.pack("<d", float(v))
        d = parse_date(v)
        delta = d - datetime.datetime(1900, 1, 1)
        ticks = round((delta.seconds + delta.microseconds / 1e6) * 300)
        return b"\x08" + struct.pack("<iI", delta.days, ticks)
    except (TypeError, ValueError, struct.error):
        return b"\0"


def result_set(desc, rows, db):
    types = column_types(desc, rows, db)
    out = bytearray(struct.pack("<BH", 0x81, len(desc)))
    for d, t in zip(desc, types):
        out += struct.pack("<IH", 0, 0x0009) + TYPEINFO[t] + b_varchar(d[0])
    for r in rows:
        out.append(0xD1)
        for t, v in zip(types, r):
            out += value_bytes(t, v)
    return out


# ---------------------------------------------------------------- reading requests
class Reader:
    def __init__(self, data, pos=0):
        self.d, self.p = data, pos

    def take(self, n):
        b = self.d[self.p:self.p + n]
        self.p += n
        return b

    def u8(self):
        return self.take(1)[0]

    def unpack(self, f):
        return struct.unpack(f, self.take(struct.calcsize(f)))[0]

    def skip_headers(self):
        self.p += self.unpack("<I")


def read_param(r):
    """One RPC parameter: (name, value)."""
    name = r.take(r.u8() * 2).decode("utf-16-le")
    r.u8()  # status flags
    t = r.u8()
    if t in (0x26, 0x68, 0x6D, 0x6F):                    # INTN BITN FLTN DATETIMN
        r.u8()
        raw = r.take(r.u8())
        if not raw:
            return name, None
        if t in (0x26, 0x68):
            return name, int.from_bytes(raw, "little", signed=t == 0x26)
        if t == 0x6D:
            return name, struct.unpack("<d" if len(raw) == 8 else "<f", raw)[0]
        days, ticks = struct.unpack("<iI", raw)
        return name, date_text(datetime.datetime(1900, 1, 1) + datetime.timedelta(days=days, milliseconds=round(ticks * 10 / 3)))
    if t in (0x6A, 0x6C):                                # DECIMALN NUMERICN
        r.u8(); r.u8()
        scale = r.u8()
        raw = r.take(r.u8())
        if not raw:
            return name, None
        v = int.from_bytes(raw[1:], "little") / 10 ** scale
        return name, v if raw[0] else -v
    if t == 0xE7:                                        # NVARCHAR, PLP when max
        maxlen = r.unpack("<H")
        r.take(5)
        if maxlen != 0xFFFF:
            n = r.unpack("<H")
            return name, None if n == 0xFFFF else r.take(n).decode("utf-16-le")
        if r.unpack("<Q") == 0xFFFFFFFFFFFFFFFF:
            return name, None
        parts = []
        while True:
            n = r.unpack("<I")
            if not n:
                return name, b"".join(parts).decode("utf-16-le")
            parts.append(r.take(n))
    if t == 0x63:                                        # NTEXT
        r.unpack("<i")
        r.take(5)
        n = r.unpack("<i")
        return name, None if n < 0 else r.take(n).decode("utf-16-le")
    raise SqlError(8016, "Unsupported parameter type 0x%02X." % t)


class Handler(socketserver.BaseRequestHandler):
    def send(self, kind, payload):
        payload, n = bytes(payload), 0
        while True:
            chunk = payload[n:n + PACKET - 8]
            n += len(chunk)
            last = n >= len(payload)
            self.request.sendall(struct.pack(">BBHHBB", kind, 1 if last else 0, len(chunk) + 8, 0, 1, 0) + chunk)
            if last:
                return

    def receive(self):
        kind, status, data = None, 0, bytearray()
        while True:
            head = self.recv_exact(8)
            if head is None:
                return None, 0, None
            k, s, length = struct.unpack(">BBH", head[:4])
            if kind is None:
                kind, status = k, s
            data += self.recv_exact(length - 8) or b""
            if s & 0x01:
                return kind, status, bytes(data)

    def recv_exact(self, n):
        b = bytearray()
        while len(b) < n:
            c = self.request.recv(n - len(b))
            if not c:
                return None
            b += c
        return bytes(b)

    def handle(self):
        self.session = None
        try:
            while True:
                kind, status, data = self.receive()
                if kind is None:
                    break
                if status & 0x08 and self.session and not status & 0x10:
                    self.session.rollback()
                self.dispatch(kind, data)
        except (ConnectionError, OSError):
            pass
        finally:
            if self.session:
                self.session.rollback()
                self.session.db.close()

    def dispatch(self, kind, data):
        if kind == 0x12:     # PRELOGIN: version 11.0.3000, encryption not supported
            opts = [(0, b"\x0b\x00\x0b\xb8\x00\x00"), (1, b"\x02"), (2, b"\x00"), (3, b""), (4, b"\x00")]
            head, body, off = bytearray(), bytearray(), 5 * len(opts) + 1
            for tag, val in opts:
                head += struct.pack(">BHH", tag, off + len(body), len(val))
                body += val
            self.send(0x04, head + b"\xff" + body)
        elif kind == 0x10:   # LOGIN7: any login; the database named in it is announced
            ib, cch = struct.unpack_from("<HH", data, 68)
            dbname = data[ib:ib + cch * 2].decode("utf-16-le") or "master"
            self.session = Session(self.server.db_path)
            ack = struct.pack("<B", 1) + b"\x74\x00\x00\x04" + b_varchar("Microsoft SQL Server") + b"\x0b\x00\x0b\xb8"
            self.send(0x04, envchange(1, dbname, "master") + envchange(7, COLLATION) + envchange(2, "us_english")
                      + struct.pack("<BH", 0xAD, len(ack)) + ack + envchange(4, "4096", "4096") + done(0, 0, 0))
        elif kind == 0x01:   # SQL batch
            r = Reader(data)
            r.skip_headers()
            out = bytearray()
            self.session.run(r.d[r.p:].decode("utf-16-le"), {}, out, False)
            self.send(0x04, finish(out))
        elif kind == 0x03:   # RPC: sp_executesql only
            out = bytearray()
            try:
                r = Reader(data)
                r.skip_headers()
                n = r.unpack("<H")
                proc = r.unpack("<H") if n == 0xFFFF else r.take(n * 2).decode("utf-16-le")
                if proc not in (10, "sp_executesql"):
                    raise SqlError(2812, "Could not find stored procedure '%s'." % proc)
                r.unpack("<H")
                params = []
                while r.p < len(r.d) and r.d[r.p] not in (0x80, 0xFF):
                    params.append(read_param(r))
                values = {k[1:].lower(): v for k, v in params[2:]}
                self.session.run(params[0][1], values, out, True)
            except SqlError as e:
                out += error_token(e.number, e.cls, e.msg)
            out += struct.pack("<Bi", 0x79, 0)
            self.send(0x04, out + struct.pack("<BHHQ", 0xFE, 0, 0xE0, 0))
        elif kind == 0x0E:   # transaction manager
            r = Reader(data)
            r.skip_headers()
            req, s, out = r.unpack("<H"), self.session, bytearray()
            try:
                if req == 5:
                    s.rollback()
                    s.pending = True
                    s.tx += 1
                    out += envchange(8, struct.pack("<Q", s.tx))
                elif req in (7, 8):
                    s.pending = False
                    if s.db.in_transaction:
                        s.db.execute("COMMIT" if req == 7 else "ROLLBACK")
                    out += envchange(9 if req == 7 else 10, b"", struct.pack("<Q", s.tx))
                else:
                    raise SqlError(50000, "Transaction request %d is not supported." % req)
                out += done(0, 0, 0)
            except sqlite3.Error as e:
                err = map_error(s.db, e)
                out += error_token(err.number, err.cls, err.msg) + done(0x02, 0, 0)
            except SqlError as e:
                out += error_token(e.number, e.cls, e.msg) + done(0x02, 0, 0)
            self.send(0x04, out)
        elif kind == 0x06:   # attention: acknowledged
            self.send(0x04, done(0x20, 0, 0))


def finish(out):
    """Clears DONE_MORE on the last DONE of a batch (adds a DONE when there was none)."""
    if out:
        out[-12] &= 0xFE
        return out
    return out + done(0, 0, 0)


class Server(socketserver.ThreadingTCPServer):
    daemon_threads = True
    allow_reuse_address = True


def main():
    ap = argparse.ArgumentParser(description=__doc__.split("\n")[0])
    ap.add_argument("--port", type=int, required=True)
    ap.add_argument("--db", required=True, help="SQLite database file (created when missing)")
    a = ap.parse_args()
    init = sqlite3.connect(a.db)
    init.execute("PRAGMA journal_mode=WAL")
    init.close()
    srv = Server(("127.0.0.1", a.port), Handler)
    srv.db_path = a.db
    stop = threading.Event()
    signal.signal(signal.SIGTERM, lambda *_: stop.set())
    signal.signal(signal.SIGINT, lambda *_: stop.set())
    threading.Thread(target=srv.serve_forever, daemon=True).start()
    print("tds_sqlite: listening on 127.0.0.1:%d, database %s" % (a.port, a.db), flush=True)
    stop.wait()
    srv.shutdown()
    srv.server_close()


if __name__ == "__main__":
    main()
