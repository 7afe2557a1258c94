/*
 * Stand-in for the Windows ODBC "Microsoft Text Driver (*.txt; *.csv)", which can't be had here.
 * CSVImport (Create shop from CSV) reads its file through it: Driver={...};Dbq=<folder>; and
 * "select * from [<file>]", filled into a DataTable by System.Data.Odbc. This driver, loaded by
 * unixODBC under that name, does only that: the folder from Dbq (or DefaultDir), one query of the
 * form select * from [file], the columns described and fetched. As the text driver does by
 * default, the file is comma separated with "double quoted" cells ("" inside is one quote), the
 * first line gives the column names (a blank or missing name becomes F1, F2, ... by position), an
 * empty cell is NULL, and each column's type is guessed from its cells: all whole numbers INTEGER,
 * all numbers DOUBLE, else text (VARCHAR). Read only; text is UTF-8.
 * Build: gcc -shared -fPIC -o libtextodbc.so textodbc.c  (needs unixodbc-dev); register with odbcinst.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <ctype.h>
#include <errno.h>
#include <sql.h>
#include <sqlext.h>
#include <sqlucode.h>

typedef struct { int kind; char state[6]; char msg[512]; } head_t;
typedef struct { head_t h; } env_t;
typedef struct { head_t h; char dir[4096]; } dbc_t;
typedef struct {
    head_t h;
    dbc_t *dbc;
    char *sql;
    int ncols, nrows, row;          /* row: index of the fetched row, -1 before the first */
    char **names;
    int *types;                     /* SQL_INTEGER, SQL_DOUBLE or SQL_VARCHAR */
    int *widths;
    char ***cells;                  /* cells[row][col], NULL = empty */
    int getcol, getdone;            /* SQLGetData in parts */
    long getoff;
    int desc[4];                    /* stand-ins for the implicit descriptor handles */
} stmt_t;

enum { K_ENV = 1, K_DBC, K_STMT };

static void diag(head_t *h, const char *state, const char *msg)
{
    snprintf(h->state, sizeof h->state, "%s", state);
    snprintf(h->msg, sizeof h->msg, "[TextOdbc] %s", msg);
}

/* UTF-16 (SQLWCHAR) in, UTF-8 out (malloc'd). len: SQL_NTS or a count of characters. */
static char *from_w(const SQLWCHAR *w, int len)
{
    int n = 0, i, o = 0;
    char *s;
    if (!w) return strdup("");
    if (len == SQL_NTS) while (w[n]) n++; else n = len;
    s = malloc(n * 3 + 1);
    for (i = 0; i < n; i++) {
        unsigned c = w[i];
        if (c >= 0xD800 && c < 0xDC00 && i + 1 < n) { c = 0x10000 + ((c - 0xD800) << 10) + (w[++i] - 0xDC00); s = realloc(s, n * 4 + 1); }
        if (c < 0x80) s[o++] = c;
        else if (c < 0x800) { s[o++] = 0xC0 | c >> 6; s[o++] = 0x80 | (c & 63); }
        else if (c < 0x10000) { s[o++] = 0xE0 | c >> 12; s[o++] = 0x80 | (c >> 6 & 63); s[o++] = 0x80 | (c & 63); }
        else { s[o++] = 0xF0 | c >> 18; s[o++] = 0x80 | (c >> 12 & 63); s[o++] = 0x80 | (c >> 6 & 63); s[o++] = 0x80 | (c & 63); }
    }
    s[o] = 0;
    return s;
}

/* UTF-8 in, UTF-16 out (malloc'd); *units = length in SQLWCHARs. */
static SQLWCHAR *to_w(const char *s, long *units)
{
    const unsigned char *p = (const unsigned char *)s;
    SQLWCHAR *w = malloc((strlen(s) * 2 + 1) * sizeof(SQLWCHAR));
    long o = 0;
    while (*p) {
        unsigned c = *p++;
        if (c >= 0xF0 && p[0] && p[1] && p[2]) { c = (c & 7) << 18 | (p[0] & 63) << 12 | (p[1] & 63) << 6 | (p[2] & 63); p += 3; }
        else if (c >= 0xE0 && p[0] && p[1]) { c = (c & 15) << 12 | (p[0] & 63) << 6 | (p[1] & 63); p += 2; }
        else if (c >= 0xC0 && p[0]) { c = (c & 31) << 6 | (p[0] & 63); p += 1; }
        if (c >= 0x10000) { c -= 0x10000; w[o++] = 0xD800 + (c >> 10); w[o++] = 0xDC00 + (c & 0x3FF); }
        else w[o++] = c;
    }
    w[o] = 0;
    *units = o;
    return w;
}

/* Copies a UTF-8 string out as SQLWCHARs; buflen and *outlen in bytes (wide) or characters. */
static SQLRETURN put_w(head_t *h, const char *s, SQLPOINTER buf, long buflen, int bytes, SQLSMALLINT *out16, SQLINTEGER *out32)
{
    long units, room, n;
    SQLWCHAR *w = to_w(s, &units);
    room = bytes ? buflen / (long)sizeof(SQLWCHAR) : buflen;
    n = units < room ? units : room - 1;
    if (buf && room > 0) { memcpy(buf, w, n * sizeof(SQLWCHAR)); ((SQLWCHAR *)buf)[n] = 0; }
    if (out16) *out16 = (SQLSMALLINT)(bytes ? units * (long)sizeof(SQLWCHAR) : units);
    if (out32) *out32 = (SQLINTEGER)(bytes ? units * (long)sizeof(SQLWCHAR) : units);
    free(w);
    if (buf && units >= room) { if (h) diag(h, "01004", "String data, right truncated"); return SQL_SUCCESS_WITH_INFO; }
    return SQL_SUCCESS;
}

static void close_cursor(stmt_t *st)
{
    int r, c;
    for (r = 0; r < st->nrows; r++) {
        for (c = 0; c < st->ncols; c++) free(st->cells[r][c]);
        free(st->cells[r]);
    }
    for (c = 0; c < st->ncols; c++) free(st->names[c]);
    free(st->cells); free(st->names); free(st->types); free(st->widths);
    st->cells = NULL; st->names = NULL; st->types = NULL; st->widths = NULL;
    st->ncols = st->nrows = 0; st->row = -1;
}

/* ---------- the CSV file ---------- */

/* Reads one record from *pp; returns the cells (count in *n), or NULL at the end of the text. */
static char **read_record(const char **pp, int *n)
{
    const char *p = *pp;
    char **cells = NULL, *cell;
    int count = 0, len, cap, quoted, any;
    if (!*p) return NULL;
    for (;;) {
        cap = 64; len = 0; quoted = 0; any = 0;
        cell = malloc(cap);
        if (*p == '"') { quoted = 1; p++; }
        for (;;) {
            char c = *p;
            if (!c) break;
            if (quoted) {
                if (c == '"') {
                    if (p[1] == '"') { p += 2; c = '"'; }
                    else { quoted = 0; p++; any = 1; continue; }
                } else p++;
            } else {
                if (c == ',' || c == '\n' || c == '\r') break;
                p++;
            }
            if (len + 2 > cap) cell = realloc(cell, cap *= 2);
            cell[len++] = c;
            any = 1;
        }
        cell[len] = 0;
        cells = realloc(cells, (count + 1) * sizeof(char *));
        if (len == 0) { free(cell); cell = NULL; }
        (void)any;
        cells[count++] = cell;
        if (*p == ',') { p++; continue; }
        if (*p == '\r') p++;
        if (*p == '\n') p++;
        break;
    }
    *pp = p;
    *n = count;
    return cells;
}

static int is_number(const char *s, int whole)
{
    int digits = 0, dot = 0;
    while (isspace((unsigned char)*s)) s++;
    if (*s == '-' || *s == '+') s++;
    for (; *s && !isspace((unsigned char)*s); s++) {
        if (isdigit((unsigned char)*s)) digits++;
        else if (*s == '.' && !dot && !whole) dot = 1;
        else return 0;
    }
    while (isspace((unsigned char)*s)) s++;
    return digits > 0 && !*s;
}

static int load_table(stmt_t *st, const char *file)
{
    FILE *f = fopen(file, "rb");
    char *text, **rec, buf[32];
    const char *p;
    long size;
    int n, r, c;
    if (!f) {
        char m[480];
        snprintf(m, sizeof m, "The table (file) '%.400s' could not be found.", file);
        diag(&st->h, "42S02", m);
        return 0;
    }
    fseek(f, 0, SEEK_END); size = ftell(f); fseek(f, 0, SEEK_SET);
    text = malloc(size + 1);
    size = (long)fread(text, 1, size, f);
    text[size] = 0;
    fclose(f);
    p = text;
    if (!strncmp(p, "\xEF\xBB\xBF", 3)) p += 3;
    /* header row */
    rec = read_record(&p, &n);
    st->names = rec ? rec : calloc(1, sizeof(char *));
    st->ncols = rec ? n : 0;
    while ((rec = read_record(&p, &n)) != NULL) {
        if (n == 1 && !rec[0]) { free(rec); continue; }        /* blank line */
        if (n > st->ncols) {
            st->names = realloc(st->names, n * sizeof(char *));
            for (c = st->ncols; c < n; c++) st->names[c] = NULL;
            for (r = 0; r < st->nrows; r++) {
                st->cells[r] = realloc(st->cells[r], n * sizeof(char *));
                for (c = st->ncols; c < n; c++) st->cells[r][c] = NULL;
            }
            st->ncols = n;
        }
        if (n < st->ncols) {
            rec = realloc(rec, st->ncols * sizeof(char *));
            for (c = n; c < st->ncols; c++) rec[c] = NULL;
        }
        st->cells = realloc(st->cells, (st->nrows + 1) * sizeof(char **));
        st->cells[st->nrows++] = rec;
    }
    free(text);
    st->types = malloc((st->ncols + 1) * sizeof(int));
    st->widths = malloc((st->ncols + 1) * sizeof(int));
    for (c = 0; c < st->ncols; c++) {
        int whole = 1, number = 1, any = 0, width = 255;
        char *name = st->names[c];
        if (name) {                                            /* names are trimmed */
            char *e = name + strlen(name);
            while (e > name && isspace((unsigned char)e[-1])) *--e = 0;
            memmove(name, name + strspn(name, " \t"), strlen(name + strspn(name, " \t")) + 1);
        }
        if (!name || !*name) {
            free(name);
            snprintf(buf, sizeof buf, "F%d", c + 1);
            st->names[c] = strdup(buf);
        }
        for (r = 0; r < st->nrows; r++) {
            const char *v = st->cells[r][c];
            if (!v) continue;
            any = 1;
            if ((int)strlen(v) > width) width = (int)strlen(v);
            if (whole && !is_number(v, 1)) whole = 0;
            if (whole && (strtol(v, NULL, 10) > 2147483647L || strtol(v, NULL, 10) < -2147483647L - 1)) whole = 0;
            if (number && !is_number(v, 0)) number = 0;
        }
        st->types[c] = !any ? SQL_VARCHAR : whole ? SQL_INTEGER : number ? SQL_DOUBLE : SQL_VARCHAR;
        st->widths[c] = st->types[c] == SQL_INTEGER ? 10 : st->types[c] == SQL_DOUBLE ? 15 : width;
    }
    st->row = -1;
    return 1;
}

/* select * from [name] (or `name`, "name", name) */
static SQLRETURN execute(stmt_t *st)
{
    const char *q = st->sql, *from = NULL, *s;
    char name[4096], path[8200];
    int i = 0;
    close_cursor(st);
    st->h.state[0] = 0;
    for (s = q; *s; s++)
        if (!strncasecmp(s, "from", 4) && (s == q || isspace((unsigned char)s[-1])) && (isspace((unsigned char)s[4]) || s[4] == '[')) { from = s + 4; break; }
    while (isspace((unsigned char)*q)) q++;
    if (strncasecmp(q, "select", 6) || !from) {
        diag(&st->h, "42000", "Only select * from [file] is supported.");
        return SQL_ERROR;
    }
    while (isspace((unsigned char)*from)) from++;
    if (*from == '[' || *from == '`' || *from == '"') {
        char close = *from == '[' ? ']' : *from;
        for (from++; *from && i < (int)sizeof name - 1; from++) {
            if (*from == close) { if (from[1] == close) from++; else break; }
            name[i++] = *from;
        }
    } else
        while (*from && !isspace((unsigned char)*from) && *from != ';' && i < (int)sizeof name - 1) name[i++] = *from++;
    name[i] = 0;
    if (name[0] == '/' || !st->dbc->dir[0]) snprintf(path, sizeof path, "%s", name);
    else snprintf(path, sizeof path, "%s/%s", st->dbc->dir, name);
    for (i = 0; path[i]; i++) if (path[i] == '\\') path[i] = '/';
    return load_table(st, path) ? SQL_SUCCESS : SQL_ERROR;
}

/* ---------- handles ---------- */

SQLRETURN SQL_API SQLAllocHandle(SQLSMALLINT type, SQLHANDLE in, SQLHANDLE *out)
{
    head_t *h;
    switch (type) {
    case SQL_HANDLE_ENV: h = calloc(1, sizeof(env_t)); h->kind = K_ENV; break;
    case SQL_HANDLE_DBC: h = calloc(1, sizeof(dbc_t)); h->kind = K_DBC; break;
    case SQL_HANDLE_STMT: {
        stmt_t *st = calloc(1, sizeof(stmt_t));
        st->dbc = (dbc_t *)in; st->row = -1; st->getcol = -1;
        h = &st->h; h->kind = K_STMT; break;
    }
    default: return SQL_ERROR;
    }
    *out = h;
    return SQL_SUCCESS;
}

/* The driver never calls its own SQL* entry points: unixODBC's functions of the same names would be
   called instead. */
static SQLRETURN free_handle(SQLSMALLINT type, SQLHANDLE handle)
{
    if (type == SQL_HANDLE_STMT) { close_cursor(handle); free(((stmt_t *)handle)->sql); }
    free(handle);
    return SQL_SUCCESS;
}

SQLRETURN SQL_API SQLFreeHandle(SQLSMALLINT type, SQLHANDLE handle) { return free_handle(type, handle); }

SQLRETURN SQL_API SQLFreeStmt(SQLHSTMT hstmt, SQLUSMALLINT option)
{
    if (option == SQL_CLOSE) close_cursor(hstmt);
    if (option == SQL_DROP) return free_handle(SQL_HANDLE_STMT, hstmt);
    return SQL_SUCCESS;
}

SQLRETURN SQL_API SQLCloseCursor(SQLHSTMT hstmt) { close_cursor(hstmt); return SQL_SUCCESS; }
SQLRETURN SQL_API SQLCancel(SQLHSTMT hstmt) { (void)hstmt; return SQL_SUCCESS; }
SQLRETURN SQL_API SQLEndTran(SQLSMALLINT t, SQLHANDLE h, SQLSMALLINT c) { (void)t; (void)h; (void)c; return SQL_SUCCESS; }

SQLRETURN SQL_API SQLSetEnvAttr(SQLHENV env, SQLINTEGER attr, SQLPOINTER value, SQLINTEGER len)
{ (void)env; (void)attr; (void)value; (void)len; return SQL_SUCCESS; }

SQLRETURN SQL_API SQLGetEnvAttr(SQLHENV env, SQLINTEGER attr, SQLPOINTER value, SQLINTEGER buflen, SQLINTEGER *len)
{
    (void)env; (void)buflen;
    if (value) *(SQLINTEGER *)value = attr == SQL_ATTR_ODBC_VERSION ? SQL_OV_ODBC3 : 0;
    if (len) *len = sizeof(SQLINTEGER);
    return SQL_SUCCESS;
}

/* ---------- connection ---------- */

SQLRETURN SQL_API SQLDriverConnectW(SQLHDBC hdbc, SQLHWND hwnd, SQLWCHAR *in, SQLSMALLINT inlen,
                                    SQLWCHAR *out, SQLSMALLINT outmax, SQLSMALLINT *outlen, SQLUSMALLINT completion)
{
    dbc_t *dbc = hdbc;
    char *cs = from_w(in, inlen), *p = cs;
    (void)hwnd; (void)completion;
    dbc->dir[0] = 0;
    dbc->h.state[0] = 0;
    while (*p) {                                   /* key=value;  or  key={value} */
        char key[64]; int k = 0;
        while (*p == ';' || isspace((unsigned char)*p)) p++;
        while (*p && *p != '=' && *p != ';' && k < 63) key[k++] = *p++;
        key[k] = 0;
        while (k > 0 && isspace((unsigned char)key[k - 1])) key[--k] = 0;
        if (*p != '=') continue;
        p++;
        {
            const char *v = p; int vl;
            if (*p == '{') { v = ++p; while (*p && *p != '}') p++; vl = (int)(p - v); if (*p) p++; }
            else { while (*p && *p != ';') p++; vl = (int)(p - v); }
            if ((!strcasecmp(key, "Dbq") || (!strcasecmp(key, "DefaultDir") && !dbc->dir[0])) && vl < (int)sizeof dbc->dir) {
                memcpy(dbc->dir, v, vl); dbc->dir[vl] = 0;
            }
        }
    }
    {
        SQLRETURN rc = put_w(&dbc->h, cs, out, outmax, 0, outlen, NULL);
        free(cs);
        return out ? rc : SQL_SUCCESS;
    }
}

SQLRETURN SQL_API SQLDisconnect(SQLHDBC hdbc) { (void)hdbc; return SQL_SUCCESS; }

SQLRETURN SQL_API SQLGetInfoW(SQLHDBC hdbc, SQLUSMALLINT type, SQLPOINTER value, SQLSMALLINT buflen, SQLSMALLINT *len)
{
    dbc_t *dbc = hdbc;
    const char *s = NULL;
    SQLUSMALLINT u16 = 0; SQLUINTEGER u32 = 0; int size = 0;
    switch (type) {
    case SQL_DRIVER_NAME: s = "libtextodbc.so"; break;
    case SQL_DRIVER_VER: s = "01.00.0000"; break;
    case SQL_DRIVER_ODBC_VER: s = "03.00"; break;
    case SQL_DBMS_NAME: s = "TEXT"; break;
    case SQL_DBMS_VER: s = "01.00.0000"; break;
    case SQL_DATA_SOURCE_NAME: case SQL_SERVER_NAME: case SQL_USER_NAME: case SQL_KEYWORDS:
    case SQL_SPECIAL_CHARACTERS: s = ""; break;
    case SQL_DATABASE_NAME: s = dbc->dir; break;
    case SQL_IDENTIFIER_QUOTE_CHAR: s = "`"; break;
    case SQL_CATALOG_NAME_SEPARATOR: s = "."; break;
    case SQL_SEARCH_PATTERN_ESCAPE: s = "\\"; break;
    case SQL_DATA_SOURCE_READ_ONLY: s = "Y"; break;
    case SQL_COLUMN_ALIAS: case SQL_ORDER_BY_COLUMNS_IN_SELECT: s = "N"; break;
    case SQL_TXN_CAPABLE: case SQL_CURSOR_COMMIT_BEHAVIOR: case SQL_CURSOR_ROLLBACK_BEHAVIOR:
    case SQL_MAX_CONCURRENT_ACTIVITIES: case SQL_MAX_DRIVER_CONNECTIONS: case SQL_GROUP_BY: size = 2; break;
    case SQL_IDENTIFIER_CASE: case SQL_QUOTED_IDENTIFIER_CASE: size = 2; u16 = SQL_IC_MIXED; break;
    case SQL_CATALOG_LOCATION: size = 2; u16 = SQL_CL_START; break;
    case SQL_GETDATA_EXTENSIONS: size = 4; u32 = SQL_GD_ANY_COLUMN | SQL_GD_ANY_ORDER; break;
    case SQL_SQL_CONFORMANCE: size = 4; u32 = SQL_SC_SQL92_ENTRY; break;
    case SQL_ODBC_INTERFACE_CONFORMANCE: size = 4; u32 = SQL_OIC_CORE; break;
    case SQL_MAX_COLUMN_NAME_LEN: case SQL_MAX_TABLE_NAME_LEN: case SQL_MAX_IDENTIFIER_LEN: size = 2; u16 = 255; break;
    case SQL_DEFAULT_TXN_ISOLATION: case SQL_TXN_ISOLATION_OPTION: case SQL_SCROLL_OPTIONS: case SQL_DYNAMIC_CURSOR_ATTRIBUTES1:
    case SQL_FORWARD_ONLY_CURSOR_ATTRIBUTES1: case SQL_STATIC_CURSOR_ATTRIBUTES1: case SQL_KEYSET_CURSOR_ATTRIBUTES1:
    case SQL_CATALOG_USAGE: case SQL_SCHEMA_USAGE: case SQL_CONVERT_FUNCTIONS: case SQL_STRING_FUNCTIONS:
    case SQL_NUMERIC_FUNCTIONS: case SQL_SYSTEM_FUNCTIONS: case SQL_TIMEDATE_FUNCTIONS: case SQL_SQL92_RELATIONAL_JOIN_OPERATORS:
    case SQL_OJ_CAPABILITIES: case SQL_PARAM_ARRAY_ROW_COUNTS: case SQL_PARAM_ARRAY_SELECTS: case SQL_BATCH_SUPPORT:
    case SQL_BATCH_ROW_COUNT: case SQL_ASYNC_MODE: case SQL_MAX_ASYNC_CONCURRENT_STATEMENTS: size = 4; break;
    default:
        diag(&dbc->h, "HY096", "Information type out of range");
        return SQL_ERROR;
    }
    if (s) return put_w(&dbc->h, s, value, buflen, 1, len, NULL);
    if (value) { if (size == 2) *(SQLUSMALLINT *)value = u16; else *(SQLUINTEGER *)value = u32; }
    if (len) *len = size;
    return SQL_SUCCESS;
}

SQLRETURN SQL_API SQLSetConnectAttrW(SQLHDBC hdbc, SQLINTEGER attr, SQLPOINTER value, SQLINTEGER len)
{ (void)hdbc; (void)attr; (void)value; (void)len; return SQL_SUCCESS; }

SQLRETURN SQL_API SQLGetConnectAttrW(SQLHDBC hdbc, SQLINTEGER attr, SQLPOINTER value, SQLINTEGER buflen, SQLINTEGER *len)
{
    dbc_t *dbc = hdbc;
    if (attr == SQL_ATTR_CURRENT_CATALOG) return put_w(&dbc->h, dbc->dir, value, buflen, 1, NULL, len);
    if (value) *(SQLUINTEGER *)value = attr == SQL_ATTR_AUTOCOMMIT ? SQL_AUTOCOMMIT_ON :
                                       attr == SQL_ATTR_ACCESS_MODE ? SQL_MODE_READ_ONLY :
                                       attr == SQL_ATTR_CONNECTION_DEAD ? SQL_CD_FALSE : 0;
    if (len) *len = sizeof(SQLUINTEGER);
    return SQL_SUCCESS;
}

/* ---------- statements ---------- */

SQLRETURN SQL_API SQLSetStmtAttrW(SQLHSTMT hstmt, SQLINTEGER attr, SQLPOINTER value, SQLINTEGER len)
{ (void)hstmt; (void)attr; (void)value; (void)len; return SQL_SUCCESS; }

SQLRETURN SQL_API SQLGetStmtAttrW(SQLHSTMT hstmt, SQLINTEGER attr, SQLPOINTER value, SQLINTEGER buflen, SQLINTEGER *len)
{
    stmt_t *st = hstmt;
    (void)buflen;
    if (attr >= SQL_ATTR_APP_ROW_DESC && attr <= SQL_ATTR_IMP_PARAM_DESC) {
        if (value) *(SQLPOINTER *)value = &st->desc[attr - SQL_ATTR_APP_ROW_DESC];
        if (len) *len = sizeof(SQLPOINTER);
        return SQL_SUCCESS;
    }
    if (value) *(SQLULEN *)value = attr == SQL_ATTR_ROW_ARRAY_SIZE ? 1 : 0;
    if (len) *len = sizeof(SQLULEN);
    return SQL_SUCCESS;
}

SQLRETURN SQL_API SQLGetDescFieldW(SQLHDESC d, SQLSMALLINT rec, SQLSMALLINT field, SQLPOINTER v, SQLINTEGER bl, SQLINTEGER *l)
{ (void)d; (void)rec; (void)field; (void)v; (void)bl; (void)l; return SQL_ERROR; }

static void prepare(stmt_t *st, SQLWCHAR *text, SQLINTEGER len)
{
    free(st->sql);
    st->sql = from_w(text, len);
}

SQLRETURN SQL_API SQLPrepareW(SQLHSTMT hstmt, SQLWCHAR *text, SQLINTEGER len) { prepare(hstmt, text, len); return SQL_SUCCESS; }

SQLRETURN SQL_API SQLExecute(SQLHSTMT hstmt) { return execute(hstmt); }

SQLRETURN SQL_API SQLExecDirectW(SQLHSTMT hstmt, SQLWCHAR *text, SQLINTEGER len)
{
    prepare(hstmt, text, len);
    return execute(hstmt);
}

SQLRETURN SQL_API SQLNumResultCols(SQLHSTMT hstmt, SQLSMALLINT *count)
{
    *count = (SQLSMALLINT)((stmt_t *)hstmt)->ncols;
    return SQL_SUCCESS;
}

SQLRETURN SQL_API SQLRowCount(SQLHSTMT hstmt, SQLLEN *count) { (void)hstmt; *count = -1; return SQL_SUCCESS; }
SQLRETURN SQL_API SQLMoreResults(SQLHSTMT hstmt) { (void)hstmt; return SQL_NO_DATA; }

static int bad_column(stmt_t *st, SQLUSMALLINT col)
{
    if (col >= 1 && col <= st->ncols) return 0;
    diag(&st->h, "07009", "Invalid descriptor index");
    return 1;
}

SQLRETURN SQL_API SQLDescribeColW(SQLHSTMT hstmt, SQLUSMALLINT col, SQLWCHAR *name, SQLSMALLINT buflen, SQLSMALLINT *namelen,
                                  SQLSMALLINT *type, SQLULEN *size, SQLSMALLINT *digits, SQLSMALLINT *nullable)
{
    stmt_t *st = hstmt;
    if (bad_column(st, col)) return SQL_ERROR;
    if (type) *type = (SQLSMALLINT)st->types[col - 1];
    if (size) *size = st->widths[col - 1];
    if (digits) *digits = 0;
    if (nullable) *nullable = SQL_NULLABLE;
    return put_w(&st->h, st->names[col - 1], name, buflen, 0, namelen, NULL);
}

SQLRETURN SQL_API SQLColAttributeW(SQLHSTMT hstmt, SQLUSMALLINT col, SQLUSMALLINT field, SQLPOINTER chars,
                                   SQLSMALLINT buflen, SQLSMALLINT *charlen, SQLLEN *num)
{
    stmt_t *st = hstmt;
    SQLLEN v = 0;
    int type;
    if (field == SQL_DESC_COUNT) { if (num) *num = st->ncols; return SQL_SUCCESS; }
    if (bad_column(st, col)) return SQL_ERROR;
    type = st->types[col - 1];
    switch (field) {
    case SQL_COLUMN_NAME: case SQL_DESC_NAME: case SQL_DESC_LABEL: case SQL_DESC_BASE_COLUMN_NAME:
        return put_w(&st->h, st->names[col - 1], chars, buflen, 1, charlen, NULL);
    case SQL_DESC_TYPE_NAME:
        return put_w(&st->h, type == SQL_INTEGER ? "INTEGER" : type == SQL_DOUBLE ? "DOUBLE" : "VARCHAR", chars, buflen, 1, charlen, NULL);
    case SQL_DESC_TABLE_NAME: case SQL_DESC_BASE_TABLE_NAME: case SQL_DESC_SCHEMA_NAME: case SQL_DESC_CATALOG_NAME:
    case SQL_DESC_LITERAL_PREFIX: case SQL_DESC_LITERAL_SUFFIX: case SQL_DESC_LOCAL_TYPE_NAME:
        return put_w(&st->h, "", chars, buflen, 1, charlen, NULL);
    case SQL_DESC_CONCISE_TYPE: case SQL_DESC_TYPE: v = type; break;
    case SQL_COLUMN_LENGTH: case SQL_DESC_LENGTH: case SQL_COLUMN_PRECISION: case SQL_DESC_PRECISION:
    case SQL_DESC_DISPLAY_SIZE: v = st->widths[col - 1]; break;
    case SQL_DESC_OCTET_LENGTH: v = type == SQL_INTEGER ? 4 : type == SQL_DOUBLE ? 8 : st->widths[col - 1]; break;
    case SQL_DESC_NUM_PREC_RADIX: v = type == SQL_VARCHAR ? 0 : 10; break;
    case SQL_DESC_NULLABLE: case SQL_COLUMN_NULLABLE: v = SQL_NULLABLE; break;
    case SQL_DESC_SEARCHABLE: v = SQL_PRED_SEARCHABLE; break;
    case SQL_DESC_UPDATABLE: v = SQL_ATTR_READONLY; break;
    case SQL_DESC_CASE_SENSITIVE: v = SQL_FALSE; break;
    default: v = 0; break;                         /* UNSIGNED, AUTO_UNIQUE_VALUE, SCALE, FIXED_PREC_SCALE, UNNAMED ... */
    }
    if (num) *num = v;
    return SQL_SUCCESS;
}

SQLRETURN SQL_API SQLFetch(SQLHSTMT hstmt)
{
    stmt_t *st = hstmt;
    st->getcol = -1;
    st->h.state[0] = 0;
    if (st->row + 1 >= st->nrows) { st->row = st->nrows; return SQL_NO_DATA; }
    st->row++;
    return SQL_SUCCESS;
}

SQLRETURN SQL_API SQLGetData(SQLHSTMT hstmt, SQLUSMALLINT col, SQLSMALLINT ctype, SQLPOINTER buf, SQLLEN buflen, SQLLEN *ind)
{
    stmt_t *st = hstmt;
    const char *cell;
    st->h.state[0] = 0;
    if (bad_column(st, col)) return SQL_ERROR;
    if (st->row < 0 || st->row >= st->nrows) { diag(&st->h, "24000", "Invalid cursor state"); return SQL_ERROR; }
    if (st->getcol != col) { st->getcol = col; st->getoff = 0; st->getdone = 0; }
    if (st->getdone) return SQL_NO_DATA;
    cell = st->cells[st->row][col - 1];
    if (!cell) { if (ind) *ind = SQL_NULL_DATA; st->getdone = 1; return SQL_SUCCESS; }
    if (ctype == SQL_C_DEFAULT) ctype = st->types[col - 1] == SQL_INTEGER ? SQL_C_SLONG : st->types[col - 1] == SQL_DOUBLE ? SQL_C_DOUBLE : SQL_C_CHAR;
    switch (ctype) {
    case SQL_C_CHAR: case SQL_C_WCHAR: case SQL_C_BINARY: {
        long units = 0, total, room, n, term = ctype == SQL_C_WCHAR ? sizeof(SQLWCHAR) : ctype == SQL_C_CHAR ? 1 : 0;
        SQLWCHAR *w = NULL;
        const char *bytes = cell;
        if (ctype == SQL_C_WCHAR) { w = to_w(cell, &units); bytes = (const char *)w; total = units * sizeof(SQLWCHAR); }
        else total = (long)strlen(cell);
        total -= st->getoff;
        if (ind) *ind = total;
        if (!buf || buflen <= term) { free(w); diag(&st->h, "01004", "String data, right truncated"); return SQL_SUCCESS_WITH_INFO; }
        room = buflen - term;
        if (term == 2) room &= ~1L;
        n = total < room ? total : room;
        memcpy(buf, bytes + st->getoff, n);
        if (term) memset((char *)buf + n, 0, term);
        free(w);
        st->getoff += n;
        if (n < total) { diag(&st->h, "01004", "String data, right truncated"); return SQL_SUCCESS_WITH_INFO; }
        st->getdone = 1;
        return SQL_SUCCESS;
    }
    case SQL_C_SLONG: case SQL_C_LONG: case SQL_C_ULONG:
        *(SQLINTEGER *)buf = (SQLINTEGER)strtol(cell, NULL, 10); if (ind) *ind = 4; break;
    case SQL_C_SSHORT: case SQL_C_SHORT: case SQL_C_USHORT:
        *(SQLSMALLINT *)buf = (SQLSMALLINT)strtol(cell, NULL, 10); if (ind) *ind = 2; break;
    case SQL_C_SBIGINT: case SQL_C_UBIGINT:
        *(SQLBIGINT *)buf = strtoll(cell, NULL, 10); if (ind) *ind = 8; break;
    case SQL_C_DOUBLE:
        *(SQLDOUBLE *)buf = strtod(cell, NULL); if (ind) *ind = 8; break;
    case SQL_C_FLOAT:
        *(SQLREAL *)buf = (SQLREAL)strtod(cell, NULL); if (ind) *ind = 4; break;
    default:
        diag(&st->h, "HYC00", "Optional feature not implemented");
        return SQL_ERROR;
    }
    st->getdone = 1;
    return SQL_SUCCESS;
}

/* ---------- diagnostics ---------- */

static head_t *diag_of(SQLSMALLINT type, SQLHANDLE h, SQLSMALLINT rec)
{
    head_t *hd = h;
    (void)type;
    return hd && rec == 1 && hd->state[0] ? hd : NULL;
}

SQLRETURN SQL_API SQLGetDiagRecW(SQLSMALLINT type, SQLHANDLE handle, SQLSMALLINT rec, SQLWCHAR *state, SQLINTEGER *native,
                                 SQLWCHAR *msg, SQLSMALLINT buflen, SQLSMALLINT *msglen)
{
    head_t *h = diag_of(type, handle, rec);
    if (!h) return SQL_NO_DATA;
    if (state) { int i; for (i = 0; i < 5; i++) state[i] = (SQLWCHAR)h->state[i]; state[5] = 0; }
    if (native) *native = 0;
    return put_w(NULL, h->msg, msg, buflen, 0, msglen, NULL);
}

SQLRETURN SQL_API SQLGetDiagFieldW(SQLSMALLINT type, SQLHANDLE handle, SQLSMALLINT rec, SQLSMALLINT field,
                                   SQLPOINTER value, SQLSMALLINT buflen, SQLSMALLINT *len)
{
    head_t *h = handle;
    if (field == SQL_DIAG_NUMBER) { if (value) *(SQLINTEGER *)value = h && h->state[0] ? 1 : 0; return SQL_SUCCESS; }
    if (field == SQL_DIAG_RETURNCODE || field == SQL_DIAG_ROW_COUNT || field == SQL_DIAG_CURSOR_ROW_COUNT) {
        if (value) *(SQLLEN *)value = 0;
        return SQL_SUCCESS;
    }
    h = diag_of(type, handle, rec);
    if (!h) return SQL_NO_DATA;
    switch (field) {
    case SQL_DIAG_SQLSTATE: return put_w(NULL, h->state, value, buflen, 1, len, NULL);
    case SQL_DIAG_MESSAGE_TEXT: return put_w(NULL, h->msg, value, buflen, 1, len, NULL);
    case SQL_DIAG_NATIVE: if (value) *(SQLINTEGER *)value = 0; return SQL_SUCCESS;
    case SQL_DIAG_CLASS_ORIGIN: case SQL_DIAG_SUBCLASS_ORIGIN: return put_w(NULL, "ODBC 3.0", value, buflen, 1, len, NULL);
    case SQL_DIAG_CONNECTION_NAME: case SQL_DIAG_SERVER_NAME: return put_w(NULL, "", value, buflen, 1, len, NULL);
    default: return SQL_ERROR;
    }
}
