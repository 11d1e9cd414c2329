/*
 * Stand-in for the Windows DLL kernel32: GetPrivateProfileStringW and WritePrivateProfileStringW,
 * the only kernel32 functions the program declares (Common/src/CommonUtils.vb).
 *
 * Mono on Linux marshals the strings of those `Declare Auto` statements as UTF-8 char*, and copies
 * what is written into the lpReturnedString buffer back into the VB string. So these functions work
 * on UTF-8 throughout. INI files are read as UTF-8 (a UTF-8 BOM is skipped); a file that starts
 * with a UTF-16LE BOM is read as UTF-16LE and written back as UTF-16LE.
 *
 * Windows behaviour kept: section and key names match case-insensitively (ASCII letters); values are
 * trimmed and one pair of surrounding quotes is removed; lines starting with ';' are comments; the
 * default (trailing blanks trimmed) is copied when the key is missing; at most nSize - 1 bytes and
 * a NUL are written, cut at a character boundary; the return value is the number of characters
 * (UTF-16 units, as on Windows) copied. The write creates the file, section or key, or replaces
 * the value; a NULL key deletes the section and a NULL value deletes the key. Backslashes in paths
 * become '/', and a path component that does not exist as spelt is looked up again ignoring case,
 * as Windows file names are.
 *
 * Not supported: listing section or key names (NULL section or key in the read) returns the
 * default.
 */
#include <dirent.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>

#define EXPORT __attribute__((visibility("default")))

enum ini_enc { ENC_UTF8, ENC_UTF8_BOM, ENC_UTF16LE };

/* ---- paths ------------------------------------------------------------------------------- */

static int exists(const char *p)
{
    struct stat st;
    return stat(p, &st) == 0;
}

/* out + '/' + name, reallocated. */
static char *join(char *out, const char *name)
{
    size_t len = strlen(out);
    char *r = realloc(out, len + strlen(name) + 2);
    if (!r) { free(out); return NULL; }
    if (len && r[len - 1] != '/') strcat(r, "/");
    strcat(r, name);
    return r;
}

/* The path with '/' for '\', each component that does not exist as spelt replaced by a directory
 * entry differing only in case when there is one. Returns a malloc'd string. */
static char *resolve_path(const char *path)
{
    char *in = strdup(path), *out, *comp, *save = NULL, *c;
    if (!in) return NULL;
    for (c = in; *c; c++)
        if (*c == '\\') *c = '/';
    if (exists(in)) return in;
    out = strdup(in[0] == '/' ? "/" : "");
    for (comp = strtok_r(in, "/", &save); comp && out; comp = strtok_r(NULL, "/", &save)) {
        char *dirpath = strdup(*out ? out : "."), *cand;
        DIR *d;
        struct dirent *e;
        const char *name = comp;
        cand = dirpath ? join(strdup(out), comp) : NULL;
        d = (cand && !exists(cand)) ? opendir(dirpath) : NULL;
        free(cand);
        if (d) {
            while ((e = readdir(d)) != NULL)
                if (strcasecmp(e->d_name, comp) == 0) { name = e->d_name; break; }
        }
        out = join(out, name);
        if (d) closedir(d);
        free(dirpath);
    }
    free(in);
    return out;
}

/* ---- encoding ---------------------------------------------------------------------------- */

/* UTF-16LE bytes to a NUL-terminated UTF-8 string. */
static char *utf16le_to_utf8(const unsigned char *s, size_t n)
{
    char *out = malloc(n / 2 * 3 + 1), *o = out;
    size_t i;
    if (!out) return NULL;
    for (i = 0; i + 1 < n; i += 2) {
        unsigned long c = s[i] | (s[i + 1] << 8);
        if (c >= 0xD800 && c < 0xDC00 && i + 3 < n) {
            unsigned long lo = s[i + 2] | (s[i + 3] << 8);
            if (lo >= 0xDC00 && lo < 0xE000) {
                c = 0x10000 + ((c - 0xD800) << 10) + (lo - 0xDC00);
                i += 2;
            }
        }
        if (c < 0x80) {
            *o++ = (char)c;
        } else if (c < 0x800) {
            *o++ = (char)(0xC0 | (c >> 6));
            *o++ = (char)(0x80 | (c & 0x3F));
        } else if (c < 0x10000) {
            *o++ = (char)(0xE0 | (c >> 12));
            *o++ = (char)(0x80 | ((c >> 6) & 0x3F));
            *o++ = (char)(0x80 | (c & 0x3F));
        } else {
            *o++ = (char)(0xF0 | (c >> 18));
            *o++ = (char)(0x80 | ((c >> 12) & 0x3F));
            *o++ = (char)(0x80 | ((c >> 6) & 0x3F));
            *o++ = (char)(0x80 | (c & 0x3F));
        }
    }
    *o = '\0';
    return out;
}

static void put16(unsigned long u, FILE *f)
{
    fputc((int)(u & 0xFF), f);
    fputc((int)((u >> 8) & 0xFF), f);
}

/* Writes NUL-terminated UTF-8 text to f as UTF-16LE. */
static void fput_utf16le(const char *s, FILE *f)
{
    const unsigned char *p = (const unsigned char *)s;
    while (*p) {
        unsigned long c = *p++;
        int extra = c >= 0xF0 ? 3 : c >= 0xE0 ? 2 : c >= 0xC0 ? 1 : 0;
        if (extra) c &= 0x3F >> extra;
        while (extra-- > 0 && (*p & 0xC0) == 0x80) c = (c << 6) | (*p++ & 0x3F);
        if (c >= 0x10000) {
            c -= 0x10000;
            put16(0xD800 + (c >> 10), f);
            put16(0xDC00 + (c & 0x3FF), f);
        } else {
            put16(c, f);
        }
    }
}

/* Whole file as NUL-terminated UTF-8, with its encoding. NULL when it cannot be read. */
static char *read_ini(const char *path, enum ini_enc *enc)
{
    FILE *f = fopen(path, "rb");
    unsigned char *raw;
    long n;
    char *text;
    *enc = ENC_UTF8;
    if (!f) return NULL;
    if (fseek(f, 0, SEEK_END) != 0 || (n = ftell(f)) < 0 || fseek(f, 0, SEEK_SET) != 0) {
        fclose(f);
        return NULL;
    }
    raw = malloc((size_t)n + 1);
    if (!raw || fread(raw, 1, (size_t)n, f) != (size_t)n) {
        free(raw);
        fclose(f);
        return NULL;
    }
    fclose(f);
    raw[n] = '\0';
    if (n >= 2 && raw[0] == 0xFF && raw[1] == 0xFE) {
        *enc = ENC_UTF16LE;
        text = utf16le_to_utf8(raw + 2, (size_t)n - 2);
        free(raw);
        return text;
    }
    if (n >= 3 && raw[0] == 0xEF && raw[1] == 0xBB && raw[2] == 0xBF) {
        *enc = ENC_UTF8_BOM;
        memmove(raw, raw + 3, (size_t)n - 2);
    }
    return (char *)raw;
}

/* ---- parsing ----------------------------------------------------------------------------- */

static int is_blank(char c)
{
    return c == ' ' || c == '\t' || c == '\r' || c == '\n' || c == '\f' || c == '\v';
}

/* Trims [*b, *e) in place. */
static void trim(const char **b, const char **e)
{
    while (*b < *e && is_blank(**b)) (*b)++;
    while (*e > *b && is_blank((*e)[-1])) (*e)--;
}

static int same_name(const char *b, const char *e, const char *name)
{
    size_t n = strlen(name);
    return (size_t)(e - b) == n && strncasecmp(b, name, n) == 0;
}

/* If line [b, e) is a section header, returns 1 and its trimmed name in [*nb, *ne). */
static int section_header(const char *b, const char *e, const char **nb, const char **ne)
{
    const char *close;
    trim(&b, &e);
    if (b == e || *b != '[') return 0;
    *nb = b + 1;
    close = memchr(*nb, ']', (size_t)(e - *nb));
    *ne = close ? close : e;
    trim(nb, ne);
    return 1;
}

/* If line [b, e) is "key = value" (not a comment), returns 1 with the trimmed key. */
static int key_line(const char *b, const char *e, const char **kb, const char **ke)
{
    const char *eq;
    trim(&b, &e);
    if (b == e || *b == ';') return 0;
    eq = memchr(b, '=', (size_t)(e - b));
    if (!eq) return 0;
    *kb = b;
    *ke = eq;
    trim(kb, ke);
    return 1;
}

/* Line bounds: [*b, *e) without the newline; returns the start of the next line or NULL. */
static const char *next_line(const char *p, const char **b, const char **e)
{
    const char *nl = strchr(p, '\n');
    *b = p;
    *e = nl ? nl : p + strlen(p);
    if (*e > *b && (*e)[-1] == '\r') (*e)--;
    return nl ? nl + 1 : NULL;
}

/* ---- GetPrivateProfileStringW ------------------------------------------------------------ */

/* Copies [b, e) into buf (nSize bytes with the NUL), cut at a UTF-8 character boundary. Returns
 * the UTF-16 length of what was copied. */
static int copy_out(const char *b, const char *e, char *buf, int nSize)
{
    size_t n = (size_t)(e - b), i;
    int units = 0;
    if (!buf || nSize <= 0) return 0;
    if (n > (size_t)nSize - 1) {
        n = (size_t)nSize - 1;
        while (n > 0 && (b[n] & 0xC0) == 0x80) n--;
    }
    memcpy(buf, b, n);
    buf[n] = '\0';
    for (i = 0; i < n; i++) {
        unsigned char c = (unsigned char)b[i];
        if ((c & 0xC0) != 0x80) units += c >= 0xF0 ? 2 : 1;
    }
    return units;
}

EXPORT int GetPrivateProfileStringW(const char *lpAppName, const char *lpKeyName,
                                    const char *lpDefault, char *lpReturnedString, int nSize,
                                    const char *lpFileName)
{
    const char *def = lpDefault ? lpDefault : "";
    const char *db = def, *de = def + strlen(def);
    enum ini_enc enc;
    char *path, *text = NULL;
    int result;

    while (de > db && is_blank(de[-1])) de--;
    if (lpAppName && lpKeyName && lpFileName && (path = resolve_path(lpFileName)) != NULL) {
        text = read_ini(path, &enc);
        free(path);
    }
    if (text) {
        const char *p = text, *b, *e, *nb, *ne;
        int in_section = 0;
        while (p) {
            p = next_line(p, &b, &e);
            if (section_header(b, e, &nb, &ne)) {
                in_section = same_name(nb, ne, lpAppName);
            } else if (in_section && key_line(b, e, &nb, &ne) && same_name(nb, ne, lpKeyName)) {
                const char *vb = memchr(b, '=', (size_t)(e - b)) + 1, *ve = e;
                trim(&vb, &ve);
                if (ve - vb >= 2 && (*vb == '"' || *vb == '\'') && ve[-1] == *vb) {
                    vb++;
                    ve--;
                }
                result = copy_out(vb, ve, lpReturnedString, nSize);
                free(text);
                return result;
            }
        }
        free(text);
    }
    return copy_out(db, de, lpReturnedString, nSize);
}

/* ---- WritePrivateProfileStringW ---------------------------------------------------------- */

/* Growing output text. */
struct buf {
    char *s;
    size_t len, cap;
    int failed;
};

static void put(struct buf *o, const char *b, size_t n)
{
    if (o->failed) return;
    if (o->len + n + 1 > o->cap) {
        size_t cap = (o->len + n + 1) * 2;
        char *s = realloc(o->s, cap);
        if (!s) { o->failed = 1; return; }
        o->s = s;
        o->cap = cap;
    }
    memcpy(o->s + o->len, b, n);
    o->len += n;
    o->s[o->len] = '\0';
}

static void puts_(struct buf *o, const char *s)
{
    put(o, s, strlen(s));
}

/* Line i of the split text. */
struct line {
    const char *b, *e;
};

static int blank_line(const struct line *l)
{
    const char *b = l->b, *e = l->e;
    trim(&b, &e);
    return b == e;
}

EXPORT long WritePrivateProfileStringW(const char *lpAppName, const char *lpKeyName,
                                       const char *lpString, const char *lpFileName)
{
    enum ini_enc enc = ENC_UTF8;
    char *path, *text;
    const char *nl = "\r\n", *p, *nb, *ne;
    struct buf o = { NULL, 0, 0, 0 };
    struct line *lines;
    size_t n = 0, i, sec = (size_t)-1, sec_end = 0, key = (size_t)-1, ins;
    FILE *f;

    /* a NULL section only flushes the cache on Windows; there is no cache here */
    if (!lpAppName || !lpFileName || (path = resolve_path(lpFileName)) == NULL) return 0;
    text = read_ini(path, &enc);
    if (!text) text = strdup("");
    lines = text ? malloc((strlen(text) + 1) * sizeof *lines) : NULL;
    if (!lines) { free(text); free(path); return 0; }
    if (strchr(text, '\n') && !strstr(text, "\r\n")) nl = "\n";
    for (p = text; p && *p;) p = next_line(p, &lines[n].b, &lines[n].e), n++;

    /* the first section of that name, where it ends, and its key line */
    for (i = 0; i < n; i++) {
        if (!section_header(lines[i].b, lines[i].e, &nb, &ne)) continue;
        if (sec != (size_t)-1) break;
        if (same_name(nb, ne, lpAppName)) sec = i;
    }
    sec_end = i;
    if (sec != (size_t)-1 && lpKeyName)
        for (i = sec + 1; i < sec_end; i++)
            if (key_line(lines[i].b, lines[i].e, &nb, &ne) && same_name(nb, ne, lpKeyName)) {
                key = i;
                break;
            }
    ins = sec + 1;
    if (sec != (size_t)-1)
        for (i = sec + 1; i < sec_end; i++)
            if (!blank_line(&lines[i])) ins = i + 1;

    for (i = 0; i < n; i++) {
        if (sec != (size_t)-1 && !lpKeyName && i >= sec && i < sec_end) continue; /* drop section */
        if (i == key) {
            if (lpString) { /* keep the key as spelt in the file, replace the value */
                key_line(lines[i].b, lines[i].e, &nb, &ne);
                put(&o, nb, (size_t)(ne - nb));
                puts_(&o, "=");
                puts_(&o, lpString);
                puts_(&o, nl);
            }
            continue;
        }
        if (sec != (size_t)-1 && i == ins && key == (size_t)-1 && lpKeyName && lpString) {
            puts_(&o, lpKeyName); puts_(&o, "="); puts_(&o, lpString); puts_(&o, nl);
        }
        put(&o, lines[i].b, (size_t)(lines[i].e - lines[i].b));
        puts_(&o, nl);
    }
    if (lpKeyName && lpString) {
        if (sec == (size_t)-1) {
            if (n && !blank_line(&lines[n - 1])) puts_(&o, nl);
            puts_(&o, "["); puts_(&o, lpAppName); puts_(&o, "]"); puts_(&o, nl);
        }
        if (key == (size_t)-1 && (sec == (size_t)-1 || ins == n)) {
            puts_(&o, lpKeyName); puts_(&o, "="); puts_(&o, lpString); puts_(&o, nl);
        }
    }
    puts_(&o, "");
    free(lines);
    free(text);
    if (o.failed || !(f = fopen(path, "wb"))) {
        free(o.s);
        free(path);
        return 0;
    }
    if (enc == ENC_UTF16LE) {
        fputc(0xFF, f);
        fputc(0xFE, f);
        fput_utf16le(o.s, f);
    } else {
        if (enc == ENC_UTF8_BOM) fputs("\xEF\xBB\xBF", f);
        fputs(o.s, f);
    }
    free(o.s);
    free(path);
    return fclose(f) == 0 ? 1 : 0;
}
