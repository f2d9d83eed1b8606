/*
 * Stand-in for KERNEL32.DLL GetPrivateProfileString, GetPrivateProfileInt and
 * WritePrivateProfileString on Mono/Linux (built as libkernel32ini.so, mapped in
 * EGRing2.exe.config).
 *
 * Mono passes every string as UTF-8 (CharSet Auto and Ansi alike); a StringBuilder
 * arrives as a writable buffer of at least nSize bytes. The ini files are kept in
 * Shift-JIS (code page 932) as on Japanese Windows and converted with iconv.
 *
 * As on Windows: sections and keys match without regard to (ASCII) case, blanks
 * around keys and values are trimmed and one pair of surrounding quotes is removed,
 * ';' starts a comment line, the default is returned when the file, section or key
 * is missing, a written key replaces the old value or is added to its section (a
 * new section is appended), and a missing file is created. A NULL key or value on
 * write deletes the section or the key. '\' in paths is taken as '/'.
 * Not done: listing sections or keys (NULL section or key on read returns the
 * default), the Windows directory for bare file names, and file locking. The
 * buffer limit is counted in bytes of UTF-8, not in characters.
 */
#include <errno.h>
#include <iconv.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

typedef struct { char **v; int n; } Lines;

/* Converts len bytes; a character that cannot be converted becomes '?'. */
static char *conv(const char *in, size_t len, const char *to, const char *from)
{
    iconv_t cd = iconv_open(to, from);
    if (cd == (iconv_t)-1) return NULL;
    size_t cap = len * 4 + 4, ol = cap - 1, il = len;
    char *out = malloc(cap), *op = out, *ip = (char *)in;
    while (il > 0) {
        if (iconv(cd, &ip, &il, &op, &ol) != (size_t)-1) break;
        if (errno != EILSEQ && errno != EINVAL) break;
        *op++ = '?'; ol--; ip++; il--;
        if (strcmp(from, "UTF-8") == 0)
            while (il > 0 && (*ip & 0xC0) == 0x80) { ip++; il--; }
    }
    *op = '\0';
    iconv_close(cd);
    return out;
}

static char *fix_path(const char *p)
{
    char *s = strdup(p);
    for (char *c = s; *c; c++) if (*c == '\\') *c = '/';
    return s;
}

/* The whole file as UTF-8 text, or NULL when it cannot be read. */
static char *load(const char *file)
{
    char *path = fix_path(file);
    FILE *f = fopen(path, "rb");
    free(path);
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    long len = ftell(f);
    fseek(f, 0, SEEK_SET);
    char *raw = malloc(len + 1);
    len = (long)fread(raw, 1, len, f);
    fclose(f);
    raw[len] = '\0';
    char *text = conv(raw, len, "UTF-8", "CP932");
    if (text) { free(raw); return text; }
    return raw;
}

/* Splits text in place into lines without their line ends. */
static void split(char *text, Lines *L)
{
    L->n = 0;
    L->v = malloc(sizeof(char *) * (strlen(text) + 2));
    char *p = text;
    while (*p) {
        char *e = strchr(p, '\n');
        if (e) *e = '\0';
        size_t k = strlen(p);
        if (k > 0 && p[k - 1] == '\r') p[k - 1] = '\0';
        L->v[L->n++] = p;
        if (!e) break;
        p = e + 1;
    }
}

/* Trims blanks in place; returns the start. */
static char *trim(char *s)
{
    while (*s == ' ' || *s == '\t') s++;
    size_t k = strlen(s);
    while (k > 0 && (s[k - 1] == ' ' || s[k - 1] == '\t' || s[k - 1] == '\r')) s[--k] = '\0';
    return s;
}

/* Section name of a "[name]" line (in buf), or NULL. */
static const char *section_of(const char *line, char *buf, size_t size)
{
    snprintf(buf, size, "%s", line);
    char *s = trim(buf);
    if (*s != '[') return NULL;
    char *e = strchr(s, ']');
    if (e) *e = '\0';
    return trim(s + 1);
}

/* Key of a "key=value" line (in buf), or NULL; *val gets the value part. */
static const char *key_of(const char *line, char *buf, size_t size, char **val)
{
    snprintf(buf, size, "%s", line);
    char *s = trim(buf);
    char *eq = strchr(s, '=');
    if (*s == ';' || *s == '[' || !eq) return NULL;
    *eq = '\0';
    if (val) *val = trim(eq + 1);
    return trim(s);
}

/* Finds section sec: *start = its header line, *end = the line after its last line. */
static int find_section(Lines *L, const char *sec, int *start, int *end)
{
    char buf[4096];
    for (int i = 0; i < L->n; i++) {
        const char *s = section_of(L->v[i], buf, sizeof buf);
        if (!s || strcasecmp(s, sec) != 0) continue;
        int j = i + 1;
        while (j < L->n && !section_of(L->v[j], buf, sizeof buf)) j++;
        *start = i; *end = j;
        return 1;
    }
    return 0;
}

static int find_key(Lines *L, int start, int end, const char *key, char **val, char *buf, size_t size)
{
    for (int i = start + 1; i < end; i++) {
        const char *k = key_of(L->v[i], buf, size, val);
        if (k && strcasecmp(k, key) == 0) return i;
    }
    return -1;
}

/* Number of UTF-8 characters in s. */
static int chars(const char *s)
{
    int n = 0;
    for (; *s; s++) if ((*s & 0xC0) != 0x80) n++;
    return n;
}

int GetPrivateProfileString(const char *app, const char *key, const char *def,
                            char *ret, int size, const char *file)
{
    char *text = (app && key && file) ? load(file) : NULL;
    char buf[8192], *val = NULL, *dbuf = NULL;
    if (text) {
        Lines L; int s, e;
        split(text, &L);
        if (find_section(&L, app, &s, &e) && find_key(&L, s, e, key, &val, buf, sizeof buf) < 0)
            val = NULL;
        free(L.v);
    }
    if (val) {
        size_t k = strlen(val);
        if (k >= 2 && (val[0] == '"' || val[0] == '\'') && val[k - 1] == val[0]) {
            val[k - 1] = '\0';
            val++;
        }
    } else {
        dbuf = strdup(def ? def : "");
        val = trim(dbuf);
    }
    int n = 0;
    if (ret && size > 0) {
        size_t k = strlen(val);
        if (k > (size_t)size - 1) {
            k = size - 1;
            while (k > 0 && (val[k] & 0xC0) == 0x80) k--; /* keep whole characters */
        }
        memcpy(ret, val, k);
        ret[k] = '\0';
        n = chars(ret);
    }
    free(dbuf);
    free(text);
    return n;
}

int GetPrivateProfileInt(const char *app, const char *key, int def, const char *file)
{
    char buf[64];
    if (GetPrivateProfileString(app, key, "", buf, sizeof buf, file) == 0) return def;
    char *s = trim(buf);
    if (s[0] == '0' && (s[1] == 'x' || s[1] == 'X')) return (int)strtol(s + 2, NULL, 16);
    return (int)strtol(s, NULL, 10);
}

int WritePrivateProfileString(const char *app, const char *key, const char *str, const char *file)
{
    if (!app || !file) return 0;
    char *text = load(file);
    if (!text) text = strdup("");
    Lines L; int s, e, i;
    split(text, &L);
    char **v = malloc(sizeof(char *) * (L.n + 4));
    memcpy(v, L.v, sizeof(char *) * L.n);
    int n = L.n;
    char line[8192], hdr[4096], buf[8192];
    if (key && str) snprintf(line, sizeof line, "%s=%s", key, str);
    if (!find_section(&L, app, &s, &e)) {
        if (key && str) {
            snprintf(hdr, sizeof hdr, "[%s]", app);
            if (n > 0 && L.v[n - 1][0] != '\0') v[n++] = "";
            v[n++] = hdr;
            v[n++] = line;
        }
    } else if (!key) {                           /* delete the section */
        memmove(v + s, v + e, sizeof(char *) * (n - e));
        n -= e - s;
    } else if ((i = find_key(&L, s, e, key, NULL, buf, sizeof buf)) >= 0) {
        if (str) {                               /* replace the value, keep the key's spelling */
            snprintf(line, sizeof line, "%s=%s", key_of(L.v[i], buf, sizeof buf, NULL), str);
            v[i] = line;
        }
        else { memmove(v + i, v + i + 1, sizeof(char *) * (n - i - 1)); n--; }
    } else if (str) {                            /* add after the section's last entry */
        while (e > s + 1 && L.v[e - 1][strspn(L.v[e - 1], " \t")] == '\0') e--;
        memmove(v + e + 1, v + e, sizeof(char *) * (n - e));
        v[e] = line;
        n++;
    }
    size_t len = 0;
    for (i = 0; i < n; i++) len += strlen(v[i]) + 2;
    char *out = malloc(len + 1), *p = out;
    for (i = 0; i < n; i++) p += sprintf(p, "%s\r\n", v[i]);
    char *sjis = conv(out, p - out, "CP932", "UTF-8");
    char *path = fix_path(file);
    FILE *f = fopen(path, "wb");
    int ok = 0;
    if (f) {
        const char *w = sjis ? sjis : out;
        ok = fwrite(w, 1, strlen(w), f) == strlen(w);
        ok = (fclose(f) == 0) && ok;
    }
    free(path); free(sjis); free(out); free(v); free(L.v); free(text);
    return ok;
}
