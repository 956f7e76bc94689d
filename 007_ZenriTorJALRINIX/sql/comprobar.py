#!/usr/bin/env python3
"""Checks the JALRINIX database against the SQL text in the code.

Runs every SELECT / INSERT / UPDATE / DELETE that the code spells out in string literals (007, 008's
EjecutarTarea and 006), and every column list of the Estructuras (ListaCampos, ...ForFindRecord,
...ForReports), through PREPARE on the created database: MariaDB resolves tables and columns when it
prepares a statement, so a missing table (1146) or column (1054) shows without running anything.
Non-literal parts of a statement are filled from the string constants of the code where they are
known, else with a blank; statements that are still not SQL then are listed as unresolved.
Usage: python3 comprobar.py [--db jalrinix] [--user jalrinix] [--password jalrinix] [-v]
Exit code 1 when a table or column is missing.
"""
import argparse, collections, os, re, subprocess, sys

HERE = os.path.dirname(os.path.abspath(__file__))
MAIN = os.path.normpath(os.path.join(HERE, '..', '..'))
ROOTS = [os.path.join(MAIN, '007_ZenriTorJALRINIX', 'src'), os.path.join(MAIN, '008_ZenriTor'),
         os.path.join(MAIN, '006_ZenriTorCore')]
LIT = re.compile(r'"((?:[^"\n]|"")*)"')
SQLSTART = re.compile(r'^\s*(SELECT|INSERT\s+INTO|UPDATE\s+\w+\s+SET|DELETE\s+FROM)\b', re.I)


def logical_lines(path):
    """Joins VB continuation lines; yields (first line number, text) with comments removed."""
    buf, start = '', 0
    for n, line in enumerate(open(path, encoding='utf-8-sig', errors='replace'), 1):
        code = strip_comment(line.rstrip('\n'))
        if not buf:
            start = n
        buf += ' ' + code.strip()
        s = code.rstrip()
        if s.endswith(' _') or s.endswith('&') or s.endswith('+') or s.endswith('(') or s.endswith(','):
            buf = buf[:-1] if s.endswith(' _') else buf
            continue
        yield start, buf
        buf = ''
    if buf:
        yield start, buf


def strip_comment(line):
    out, q = [], False
    for i, ch in enumerate(line):
        if ch == '"':
            q = not q
        elif ch == "'" and not q:
            break
        out.append(ch)
    return ''.join(out)


def constants(files):
    """String constants made only of literals (and other such names), by file, by folder and by
    name across the code (a name counts there only if it has one value)."""
    raw = collections.defaultdict(dict)
    for f in files:
        for _, line in logical_lines(f):
            for m in re.finditer(r'(?:\b(?:Const|Public|Private|Friend|Shared|ReadOnly|Optional)\s+(?:(?:Const|Shared|ReadOnly|ByVal)\s+)*)(\w+)(?:\(\))?\s+As\s+String\s*=\s*((?:"(?:[^"]|"")*"|[\w.]+)(?:\s*[&+]\s*(?:"(?:[^"]|"")*"|[\w.]+))*)', line):
                raw[f].setdefault(m.group(1), m.group(2).strip())
    scopes = {'file': collections.defaultdict(dict), 'dir': collections.defaultdict(dict), 'all': {}}
    allvals = collections.defaultdict(set)
    for _ in range(4):
        for f, d in raw.items():
            for k, e in d.items():
                v = evaluate(e, Scope(scopes, f), strict=True)
                if v is not None:
                    scopes['file'][f][k] = v
                    scopes['dir'][os.path.dirname(f)][k] = v
                    allvals[k].add(v)
        scopes['all'] = {k: next(iter(v)) for k, v in allvals.items() if len(v) == 1}
    return scopes


class Scope:
    def __init__(self, scopes, f):
        self.s, self.f = scopes, f

    def __contains__(self, k):
        return self.get(k) is not None

    def __getitem__(self, k):
        return self.get(k)

    def get(self, k):
        for d in (self.s['file'][self.f], self.s['dir'][os.path.dirname(self.f)], self.s['all']):
            if k in d:
                return d[k]
        return None


def evaluate(expr, vals, strict=False):
    """Concatenates literals and known names of a VB string expression; unknown parts -> '' or None."""
    parts = re.split(r'\s*[&+]\s*(?=(?:[^"]*"[^"]*")*[^"]*$)', expr)
    out = []
    for p in parts:
        p = p.strip().rstrip(')').strip()
        m = re.fullmatch(r'"((?:[^"]|"")*)"', p)
        if m:
            out.append(m.group(1).replace('""', '"'))
            continue
        name = p.split('.')[-1]
        if name in ('vbCrLf', 'vbNewLine', 'Environment.NewLine', 'NewLine'):
            out.append('\n'); continue
        if name in vals:
            out.append(vals[name]); continue
        if strict:
            return None
        out.append('\x00')
    return ''.join(out)


def statements(files, vals):
    for f in files:
        for n, line in logical_lines(f):
            if '"' not in line or line.lstrip().startswith('#'):
                continue
            for m in re.finditer(r'"(?:[^"\n]|"")*"(?:\s*[&+]\s*(?:"(?:[^"\n]|"")*"|[\w.()\[\]]+))*', line):
                chunk = m.group(0)
                # take the expression from the first literal to its end
                text = evaluate(chunk, Scope(vals, f))
                if text and SQLSTART.match(text.replace('\x00', ' ')):
                    yield f, n, text


def listas(files, vals, prefixes):
    """SELECT built from each Estructura's column lists, FROM every table whose prefix appears."""
    for f in files:
        for n, line in logical_lines(f):
            m = re.search(r'\b(ListaCampos\w*)\s+As\s+String\s*=\s*(.+)$', line)
            if not m:
                continue
            v = evaluate(m.group(2), Scope(vals, f), strict=True)
            if not v:
                continue
            tables = []
            for tok in re.findall(r'\b([a-z][a-z0-9]{1,7})_[a-z0-9_]+\b', v):
                t = prefixes.get(tok)
                if t and t not in tables:
                    tables.append(t)
            if not tables:
                continue
            v = re.sub(r'\[Alias\]\.', '', v).replace('[Alias]', 'A')
            yield f, n, 'SELECT ' + v + ' FROM ' + ','.join(tables)


def main():
    ap = argparse.ArgumentParser()
    ap.add_argument('--db', default='jalrinix'); ap.add_argument('--user', default='jalrinix')
    ap.add_argument('--password', default='jalrinix'); ap.add_argument('--host', default='127.0.0.1')
    ap.add_argument('-v', action='store_true', help='also list statements that could not be built')
    a = ap.parse_args()
    files = [os.path.join(dp, x) for r in ROOTS for dp, _, fs in os.walk(r) for x in fs if x.endswith('.vb')
             and '/bin/' not in dp and '/obj/' not in dp]
    vals = constants(files)

    def mysql(sql):
        p = subprocess.run(['mariadb', '-h', a.host, '-u', a.user, '-p' + a.password, '-N', '-B', a.db, '-e', sql],
                           capture_output=True, text=True)
        return p.stdout, p.stderr.strip()

    out, err = mysql("SELECT table_name, column_name FROM information_schema.columns WHERE table_schema=DATABASE()")
    if err:
        print(err); return 2
    prefixes = {}
    for row in out.splitlines():
        t, c = row.split('\t')
        prefixes.setdefault(c.split('_')[0], t)

    # every column-like word in the code's literals whose prefix belongs to a table must be a column of it
    columns = set(r.split('\t')[1] for r in out.splitlines())
    bad = collections.defaultdict(set)
    for f in files:
        for n, line in logical_lines(f):
            if line.lstrip().startswith('#'):
                continue
            for lit in LIT.findall(line):
                for tok in re.findall(r'(?<![\w\[\]])@?\??([a-z][a-z0-9]{1,7}_[a-z0-9_]*[a-z0-9])\b', lit):
                    if tok.split('_')[0] in prefixes and tok not in columns and not lit.lstrip().startswith(('@', '?')) \
                            and not re.search(r'(?i)\bAS\s+' + tok + r'\b', lit):
                        bad[tok].add(os.path.relpath(f, MAIN) + ':' + str(n))

    checks = list(statements(files, vals)) + list(listas(files, vals, prefixes))
    seen, res = set(), collections.defaultdict(list)
    for f, n, sql in checks:
        sql = sql.replace('\x00', ' ')
        sql = re.sub(r'\?\w+', '?', sql)
        sql = re.sub(r'(?i)\bLIMIT\s*$', '', sql.strip().rstrip(';'))
        key = sql
        if key in seen:
            continue
        seen.add(key)
        q = "PREPARE s FROM '" + sql.replace('\\', '\\\\').replace("'", "''") + "'"
        _, e = mysql(q)
        where = os.path.relpath(f, MAIN) + ':' + str(n)
        m = re.search(r'ERROR (\d+)', e)
        code = m.group(1) if m else 'ok'
        res[code].append((where, sql, e))
    missing = res.get('1054', []) + res.get('1146', [])
    print('statements checked: %d, prepared fine: %d, missing table/column: %d, not SQL once filled: %d, other: %d'
          % (len(seen), len(res.get('ok', [])), len(missing), len(res.get('1064', [])),
             sum(len(v) for k, v in res.items() if k not in ('ok', '1054', '1146', '1064'))))
    for code in sorted(res):
        if code == 'ok' or (code == '1064' and not a.v):
            continue
        for where, sql, e in res[code]:
            print('--', where, '\n   ', re.sub(r'\s+', ' ', sql)[:300], '\n   ', e.splitlines()[-1][:200])
    for tok in sorted(bad):
        print('-- column %s is in no table: %s' % (tok, ', '.join(sorted(bad[tok]))))
    return 1 if missing or bad else 0


if __name__ == '__main__':
    sys.exit(main())
