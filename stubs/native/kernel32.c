/* Stand-in for Windows kernel32 GetPrivateProfileStringW / WritePrivateProfileStringW:
 * reads and writes INI files for real. Under Mono a VB Declare passes every String as UTF-8
 * char* (also when the Declare says Unicode); lengths and counts are in characters. */
#define _GNU_SOURCE
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

typedef struct { char *s; size_t len; } Span;

static char *path_of(const char *f) { /* the code builds paths with backslashes */
    char *p = strdup(f);
    for (char *c = p; *c; c++) if (*c == '\\') *c = '/';
    return p;
}

static char *load(const char *file, size_t *n) {
    char *p = path_of(file), *buf = NULL;
    FILE *fp = fopen(p, "rb");
    free(p);
    *n = 0;
    if (!fp) return NULL;
    fseek(fp, 0, SEEK_END); long sz = ftell(fp); fseek(fp, 0, SEEK_SET);
    buf = malloc(sz + 1);
    *n = fread(buf, 1, sz, fp);
    buf[*n] = 0;
    fclose(fp);
    return buf;
}

static Span trim(const char *s, size_t len) {
    while (len && (*s == ' ' || *s == '\t')) s++, len--;
    while (len && (s[len - 1] == ' ' || s[len - 1] == '\t' || s[len - 1] == '\r')) len--;
    return (Span){ (char *)s, len };
}

static int same(Span a, const char *b) {
    Span t = trim(b, strlen(b));
    return a.len == t.len && strncasecmp(a.s, t.s, a.len) == 0;
}

/* Section name of the line [s, e), or len 0 (s NULL) when it is no section header. */
static Span header(const char *s, const char *e) {
    Span t = trim(s, e - s);
    char *close = t.len ? memchr(t.s, ']', t.len) : NULL;
    if (!t.len || t.s[0] != '[' || !close) return (Span){ NULL, 0 };
    return trim(t.s + 1, close - t.s - 1);
}

/* Finds the section and, within it, the key. On return *sec is the section's header line (NULL:
 * no such section), *end the start of the next section (or file end), *key the key's line (NULL:
 * no key), *last the end of the section's last non-blank line. */
static void find(char *buf, size_t n, const char *section, const char *keyname,
                 char **sec, char **end, char **key, char **last) {
    char *p = buf, *e = buf + n;
    *sec = *key = *last = NULL; *end = e;
    while (p < e) {
        char *nl = memchr(p, '\n', e - p), *next = nl ? nl + 1 : e;
        char *eol = nl ? nl : e;
        Span h = header(p, eol);
        if (h.s) {
            if (*sec) { *end = p; return; }
            if (same(h, section)) *sec = p, *last = next;
        } else if (*sec) {
            Span t = trim(p, eol - p);
            if (t.len) *last = next;
            char *eq = memchr(p, '=', eol - p);
            if (keyname && !*key && eq && same(trim(p, eq - p), keyname)) *key = p;
        }
        p = next;
    }
}

int GetPrivateProfileStringW(const char *section, const char *keyname, const char *def,
                             char *out, int nSize, const char *file) {
    size_t n; char *buf = load(file, &n), *sec, *end, *key, *last;
    Span v = { (char *)(def ? def : ""), def ? strlen(def) : 0 };
    if (buf && section && keyname) {
        find(buf, n, section, keyname, &sec, &end, &key, &last);
        if (key) {
            char *eol = memchr(key, '\n', buf + n - key);
            char *eq = memchr(key, '=', (eol ? eol : buf + n) - key);
            v = trim(eq + 1, (eol ? eol : buf + n) - eq - 1);
            if (v.len >= 2 && (v.s[0] == '"' || v.s[0] == '\'') && v.s[v.len - 1] == v.s[0])
                v.s++, v.len -= 2;
        }
    }
    /* Copy whole UTF-8 characters while they fit in nSize-1 (the buffer holds nSize bytes too). */
    int chars = 0; size_t i = 0;
    if (nSize > 0) {
        while (i < v.len) {
            size_t c = 1;
            while (i + c < v.len && (v.s[i + c] & 0xC0) == 0x80) c++;
            if (i + c > (size_t)nSize - 1) break;
            i += c; chars++;
        }
        memcpy(out, v.s, i);
        out[i] = 0;
    }
    free(buf);
    return chars;
}

int WritePrivateProfileStringW(const char *section, const char *keyname, const char *value,
                               const char *file) {
    if (!section || !file) return 0;
    size_t n; char *buf = load(file, &n), *sec, *end, *key, *last, *line = NULL;
    if (!buf) buf = calloc(1, 1);
    const char *nl = strchr(buf, '\n') && !strstr(buf, "\r\n") ? "\n" : "\r\n";
    find(buf, n, section, keyname, &sec, &end, &key, &last);
    char *cut = buf + n, *resume = buf + n;
    if (!keyname) {                          /* NULL key: delete the section */
        if (sec) cut = sec, resume = end;
    } else if (key) {                        /* replace the key's line, or delete it */
        char *eol = memchr(key, '\n', buf + n - key);
        cut = key; resume = eol ? eol + 1 : buf + n;
        if (value) asprintf(&line, "%s=%s%s", keyname, value, nl);
    } else if (value && sec) {               /* new key after the section's last line */
        cut = resume = last;
        asprintf(&line, "%s%s=%s%s", last[-1] == '\n' ? "" : nl, keyname, value, nl);
    } else if (value) {                      /* new section at the end */
        asprintf(&line, "%s[%s]%s%s=%s%s", n && buf[n - 1] != '\n' ? nl : "",
                 section, nl, keyname, value, nl);
    }
    int ok = 1;
    if (line || cut != resume) {
        char *p = path_of(file);
        FILE *fp = fopen(p, "wb");
        free(p);
        ok = fp && fwrite(buf, 1, cut - buf, fp) == (size_t)(cut - buf)
             && (!line || fputs(line, fp) >= 0)
             && fwrite(resume, 1, buf + n - resume, fp) == (size_t)(buf + n - resume);
        if (fp && fclose(fp) != 0) ok = 0;
    }
    free(line);
    free(buf);
    return ok;
}
