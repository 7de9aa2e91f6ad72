/* Stand-in for the Windows kernel32 calls the MES makes: the INI calls GetPrivateProfileStringA and
   WritePrivateProfileStringA (AppSet.ini) and GetSystemDefaultLCID. Native, loaded by Mono for
   Declare ... Lib "kernel32"; libkernel32.so goes beside each exe.
   Build: cc -shared -fPIC -O2 -o libkernel32.so kernel32.c */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

typedef struct { char *sec, *end, *last, *key, *keyEnd, *val, *valEnd; } Hit;

static int blank(char c) { return c == ' ' || c == '\t' || c == '\r' || c == '\n'; }

static void trim(char **a, char **b)
{
    while (*a < *b && blank(**a)) ++*a;
    while (*b > *a && blank((*b)[-1])) --*b;
}

static int same(char *a, char *b, const char *s)
{
    char *t = (char *)s, *u = t + strlen(s);
    trim(&t, &u);
    return b - a == u - t && !strncasecmp(a, t, u - t);
}

/* Mono marshals a Declare's ByVal String as UTF-8 and copies it back from its first Len(string) bytes,
   throwing if they end inside a character (Windows' marshaler gives garbled text there instead): put '?'
   in place of the cut character's bytes. Strings of ASCII are never touched. */
static void settle(char *s)
{
    unsigned char *p;
    int n = 0, j;
    if (!s) return;
    for (p = (unsigned char *)s; *p; p++) n += ((*p & 0xC0) != 0x80) + (*p >= 0xF0);
    if ((s[n] & 0xC0) != 0x80) return;
    for (j = n; j > 0 && (s[j] & 0xC0) == 0x80; j--);
    memset(s + j, '?', n - j);
}

/* The whole file, its path with backslashes as '/' in p; NULL when it cannot be read. */
static char *load(const char *f, char *p, long *n)
{
    FILE *fp;
    char *b, *c;
    if (!f) return NULL;
    snprintf(p, 4096, "%s", f);
    for (c = p; *c; c++) if (*c == '\\') *c = '/';
    if (!(fp = fopen(p, "rb"))) return NULL;
    fseek(fp, 0, SEEK_END);
    *n = ftell(fp);
    rewind(fp);
    b = malloc(*n + 1);
    *n = fread(b, 1, *n, fp);
    fclose(fp);
    return b;
}

/* Finds section s (first one) and in it key k: their lines and the trimmed value. */
static void scan(char *p, char *e, const char *s, const char *k, Hit *h)
{
    char *n, *a, *b, *q;
    memset(h, 0, sizeof *h);
    if (e - p >= 3 && !memcmp(p, "\xEF\xBB\xBF", 3)) p += 3;
    for (; p < e; p = n) {
        n = memchr(p, '\n', e - p);
        n = n ? n + 1 : e;
        a = p, b = n;
        trim(&a, &b);
        if (a < b && *a == '[') {
            if (h->sec) { h->end = p; return; }
            if ((q = memchr(a, ']', b - a))) {
                a++;
                trim(&a, &q);
                if (same(a, q, s)) h->sec = p, h->last = n;
            }
        } else if (h->sec && a < b) {
            h->last = n;
            if (k && !h->key && (q = memchr(a, '=', b - a))) {
                char *ke = q;
                trim(&a, &ke);
                if (same(a, ke, k)) h->key = p, h->keyEnd = n, h->val = q + 1, h->valEnd = b;
            }
        }
    }
    h->end = e;
}

static int get(const char *s, const char *k, const char *d, char *out, int size, const char *f)
{
    char p[4096], *buf, *v = (char *)(d ? d : ""), *ve = v + strlen(v);
    long n, c;
    Hit h;
    if (!out || size <= 0) return 0;
    if ((buf = load(f, p, &n)) && s && k) {
        scan(buf, buf + n, s, k, &h);
        if (h.key) v = h.val, ve = h.valEnd;
    }
    trim(&v, &ve);
    if (ve - v >= 2 && (*v == '"' || *v == '\'') && ve[-1] == *v) v++, ve--;
    c = ve - v < size - 1 ? ve - v : size - 1;
    while (c > 0 && (v[c] & 0xC0) == 0x80) c--;  /* whole characters only */
    memcpy(out, v, c);
    out[c] = 0;
    free(buf);
    return c;
}

static int put(const char *s, const char *k, const char *v, const char *f)
{
    char p[4096], *buf, *cut, *cutEnd, *ins = NULL;
    const char *eol;
    long n = 0;
    int ok = 1;
    FILE *fp;
    Hit h;
    if (!s || !f) return 0;
    if (!(buf = load(f, p, &n))) buf = calloc(1, 1);
    eol = !n || memchr(buf, '\r', n) ? "\r\n" : "\n";
    scan(buf, buf + n, s, k, &h);
    cut = cutEnd = buf + n;
    if (!k || (!v && !h.key)) {              /* delete the section, or a key that is not there */
        if (!k && h.sec) cut = h.sec, cutEnd = h.end;
        else { free(buf); return 1; }
    } else {
        ins = malloc(strlen(s) + strlen(k) + (v ? strlen(v) : 0) + 16);
        if (h.key) cut = h.key, cutEnd = h.keyEnd;
        else if (h.sec) cut = cutEnd = h.last;
        if (!v) *ins = 0;
        else if (h.sec) sprintf(ins, "%s=%s%s", k, v, eol);
        else sprintf(ins, "[%s]%s%s=%s%s", s, eol, k, v, eol);
    }
    if (!(fp = fopen(p, "wb"))) ok = 0;
    else {
        fwrite(buf, 1, cut - buf, fp);
        if (ins && *ins && cut > buf && cut[-1] != '\n') fputs(eol, fp);
        if (ins) fputs(ins, fp);
        fwrite(cutEnd, 1, buf + n - cutEnd, fp);
        ok = !ferror(fp) & !fclose(fp);
    }
    free(ins);
    free(buf);
    return ok;
}

int GetPrivateProfileStringA(char *s, char *k, char *d, char *out, int size, char *f)
{
    int r = get(s, k, d, out, size, f);
    settle(s), settle(k), settle(d), settle(f);
    return r;
}

int WritePrivateProfileStringA(char *s, char *k, char *v, char *f)
{
    int r = put(s, k, v, f);
    settle(s), settle(k), settle(v), settle(f);
    return r;
}

/* The locale id from LC_ALL, LC_MESSAGES or LANG: zh_TW 1028, zh_CN 2052, else 1033 (English). */
int GetSystemDefaultLCID(void)
{
    const char *names[] = { "LC_ALL", "LC_MESSAGES", "LANG" }, *v = "";
    int i;
    for (i = 0; i < 3 && !*v; i++) if (!(v = getenv(names[i]))) v = "";
    if (!strncasecmp(v, "zh_TW", 5)) return 1028;
    if (!strncasecmp(v, "zh_CN", 5)) return 2052;
    return 1033;
}
