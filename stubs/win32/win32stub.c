/*
 * STAND-IN for the Win32 DLLs that the program declares (kernel32, user32, winmm, gdi32),
 * which do not exist under Mono on Linux. Built by stubs/build.sh into bin/libwin32stub.so;
 * each assembly's .config maps the DLL names onto it with <dllmap> (stubs/win32/dllmap.config).
 *
 * kernel32: WritePrivateProfileString, GetPrivateProfileString, GetPrivateProfileSection do the
 *   real INI work as Windows does: sections and keys are found without regard to ASCII case,
 *   a new file is written in the ANSI code page of a Japanese system (CP932, CRLF lines), a file
 *   starting with a UTF-16LE byte order mark stays UTF-16LE. Paths may use backslashes.
 *   Plain and ...A names take UTF-8 strings (Mono's Ansi/Auto), ...W names take UTF-16.
 * user32 (SendMessage, FindWindow, SetWindowPos), winmm (mciSendString):
 *   plain stand-ins that return what lets the code go on: no other window is found, no sound
 *   is played.
 * gdi32 (BitBlt): hands the copy to the managed copier that stubs/MonoRtf MonoHardCopy sets with
 *   SetBitBltCopier (the device contexts are Mono's Graphics); without one nothing is copied.
 */
#include <ctype.h>
#include <iconv.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

/* ---------- strings ---------- */

static char *conv(const char *to, const char *from, const char *in, size_t inlen, size_t *outlen)
{
    iconv_t cd = iconv_open(to, from);
    size_t cap = inlen * 4 + 8, left = cap;
    char *out = malloc(cap), *op = out, *ip = (char *)in;
    size_t il = inlen;
    if (cd == (iconv_t)-1) { *outlen = 0; return out; }
    while (il > 0) {
        if (iconv(cd, &ip, &il, &op, &left) == (size_t)-1) {
            /* a character the target lacks becomes '?', a broken byte is skipped */
            ip++; il--;
            if (strcmp(to, "UTF-16LE") == 0) { *op++ = '?'; *op++ = 0; left -= 2; }
            else { *op++ = '?'; left--; }
        }
    }
    iconv_close(cd);
    *outlen = cap - left;
    return out;
}

static size_t wlen(const uint16_t *w) { size_t n = 0; while (w[n]) n++; return n; }

static char *w2u(const uint16_t *w)
{
    size_t n;
    char *s;
    if (!w) return NULL;
    s = conv("UTF-8", "UTF-16LE", (const char *)w, wlen(w) * 2, &n);
    s = realloc(s, n + 1);
    s[n] = 0;
    return s;
}

static char *trim(char *s)
{
    char *e;
    while (*s == ' ' || *s == '\t') s++;
    e = s + strlen(s);
    while (e > s && (e[-1] == ' ' || e[-1] == '\t' || e[-1] == '\r')) *--e = 0;
    return s;
}

/* ---------- the INI file as lines of UTF-8 ---------- */

typedef struct { char **line; int n; int utf16; } Ini;

static char *unix_path(const char *p)
{
    char *s = strdup(p), *c;
    for (c = s; *c; c++) if (*c == '\\') *c = '/';
    return s;
}

static void ini_load(Ini *ini, const char *file)
{
    char *path = unix_path(file), *buf = NULL, *text, *p;
    FILE *f = fopen(path, "rb");
    size_t len = 0, tl;
    ini->line = NULL; ini->n = 0; ini->utf16 = 0;
    free(path);
    if (!f) return;
    fseek(f, 0, SEEK_END); len = ftell(f); fseek(f, 0, SEEK_SET);
    buf = malloc(len + 1);
    len = fread(buf, 1, len, f);
    fclose(f);
    if (len >= 2 && (unsigned char)buf[0] == 0xFF && (unsigned char)buf[1] == 0xFE) {
        ini->utf16 = 1;
        text = conv("UTF-8", "UTF-16LE", buf + 2, len - 2, &tl);
    } else {
        text = conv("UTF-8", "CP932", buf, len, &tl);
    }
    free(buf);
    text = realloc(text, tl + 1);
    text[tl] = 0;
    for (p = text; *p || p == text; ) {
        char *nl = strchr(p, '\n');
        if (nl) *nl = 0;
        if (nl || *p) {
            ini->line = realloc(ini->line, sizeof(char *) * (ini->n + 1));
            ini->line[ini->n++] = strdup(p);
            if (ini->line[ini->n - 1][0] && ini->line[ini->n - 1][strlen(p) - 1] == '\r')
                ini->line[ini->n - 1][strlen(p) - 1] = 0;
        }
        if (!nl) break;
        p = nl + 1;
    }
    free(text);
}

static int ini_save(Ini *ini, const char *file)
{
    size_t len = 0, ol;
    char *text, *out, *path;
    FILE *f;
    int i, ok;
    for (i = 0; i < ini->n; i++) len += strlen(ini->line[i]) + 2;
    text = malloc(len + 1);
    text[0] = 0;
    for (i = 0, len = 0; i < ini->n; i++) {
        strcpy(text + len, ini->line[i]); len += strlen(ini->line[i]);
        text[len++] = '\r'; text[len++] = '\n';
    }
    out = conv(ini->utf16 ? "UTF-16LE" : "CP932", "UTF-8", text, len, &ol);
    free(text);
    path = unix_path(file);
    f = fopen(path, "wb");
    free(path);
    ok = f != NULL;
    if (f) {
        if (ini->utf16) fwrite("\xFF\xFE", 1, 2, f);
        ok = fwrite(out, 1, ol, f) == ol;
        ok = (fclose(f) == 0) && ok;
    }
    free(out);
    return ok;
}

static void ini_free(Ini *ini)
{
    int i;
    for (i = 0; i < ini->n; i++) free(ini->line[i]);
    free(ini->line);
}

/* name of a [section] line, or NULL */
static char *section_of(const char *line, char *tmp)
{
    char *t, *e;
    strcpy(tmp, line);
    t = trim(tmp);
    if (*t != '[' || !(e = strchr(t, ']'))) return NULL;
    *e = 0;
    return trim(t + 1);
}

static int find_section(Ini *ini, const char *sec)
{
    int i;
    for (i = 0; i < ini->n; i++) {
        char *tmp = malloc(strlen(ini->line[i]) + 1), *s = section_of(ini->line[i], tmp);
        int hit = s && strcasecmp(s, sec) == 0;
        free(tmp);
        if (hit) return i;
    }
    return -1;
}

/* end of a section: index of the next section line or n */
static int section_end(Ini *ini, int start)
{
    int i;
    for (i = start + 1; i < ini->n; i++) {
        char *tmp = malloc(strlen(ini->line[i]) + 1), *s = section_of(ini->line[i], tmp);
        free(tmp);
        if (s) return i;
    }
    return ini->n;
}

/* key of a key=value line into tmp, or NULL */
static char *key_of(const char *line, char *tmp)
{
    char *eq;
    strcpy(tmp, line);
    if (!(eq = strchr(tmp, '='))) return NULL;
    *eq = 0;
    return trim(tmp);
}

static int find_key(Ini *ini, int s, int e, const char *key)
{
    int i;
    for (i = s + 1; i < e; i++) {
        char *tmp = malloc(strlen(ini->line[i]) + 1), *k = key_of(ini->line[i], tmp);
        int hit = k && strcasecmp(k, key) == 0;
        free(tmp);
        if (hit) return i;
    }
    return -1;
}

static void remove_lines(Ini *ini, int from, int to)
{
    int i;
    for (i = from; i < to; i++) free(ini->line[i]);
    memmove(ini->line + from, ini->line + to, sizeof(char *) * (ini->n - to));
    ini->n -= to - from;
}

static void insert_line(Ini *ini, int at, char *line)
{
    ini->line = realloc(ini->line, sizeof(char *) * (ini->n + 1));
    memmove(ini->line + at + 1, ini->line + at, sizeof(char *) * (ini->n - at));
    ini->line[at] = line;
    ini->n++;
}

static int write_profile(const char *sec, const char *key, const char *val, const char *file)
{
    Ini ini;
    int s, e, k, ok;
    char *line;
    if (!sec) return 1;                 /* all NULL: flush, nothing is cached */
    if (!file) return 0;
    ini_load(&ini, file);
    s = find_section(&ini, sec);
    if (!key) {                         /* delete the section */
        if (s >= 0) remove_lines(&ini, s, section_end(&ini, s));
    } else if (!val) {                  /* delete the key */
        if (s >= 0 && (k = find_key(&ini, s, section_end(&ini, s), key)) >= 0) remove_lines(&ini, k, k + 1);
    } else {
        line = malloc(strlen(key) + strlen(val) + 2);
        sprintf(line, "%s=%s", key, val);
        if (s < 0) {
            char *h = malloc(strlen(sec) + 3);
            sprintf(h, "[%s]", sec);
            insert_line(&ini, ini.n, h);
            insert_line(&ini, ini.n, line);
        } else {
            e = section_end(&ini, s);
            if ((k = find_key(&ini, s, e, key)) >= 0) {
                free(ini.line[k]);
                ini.line[k] = line;
            } else {
                while (e > s + 1 && *trim(ini.line[e - 1]) == 0) e--;   /* after the last key */
                insert_line(&ini, e, line);
            }
        }
    }
    ok = ini_save(&ini, file);
    ini_free(&ini);
    return ok;
}

/* Builds the answer in UTF-8: a value, or a list of items each ended by NUL (list = 1). */
static char *get_profile(const char *sec, const char *key, const char *def, const char *file,
                         int section_lines, size_t *len, int *list)
{
    Ini ini;
    char *out = malloc(1);
    size_t n = 0;
    int i, s, e, k;
    *list = (sec == NULL || key == NULL || section_lines);
    ini_load(&ini, file ? file : "");
    out[0] = 0;
#define ADD(str) do { size_t l_ = strlen(str) + 1; out = realloc(out, n + l_ + 1); memcpy(out + n, str, l_); n += l_; } while (0)
    if (!sec) {
        for (i = 0; i < ini.n; i++) {
            char *tmp = malloc(strlen(ini.line[i]) + 1), *sn = section_of(ini.line[i], tmp);
            if (sn) ADD(sn);
            free(tmp);
        }
    } else if ((s = find_section(&ini, sec)) >= 0 || !*list) {
        e = s >= 0 ? section_end(&ini, s) : -1;
        if (section_lines) {
            for (i = s + 1; i < e; i++) {
                char *tmp = strdup(ini.line[i]), *t = trim(tmp);
                if (*t && *t != ';') ADD(t);
                free(tmp);
            }
        } else if (!key) {
            for (i = s + 1; i < e; i++) {
                char *tmp = malloc(strlen(ini.line[i]) + 1), *kn = key_of(ini.line[i], tmp);
                if (kn) ADD(kn);
                free(tmp);
            }
        } else {
            char *v = NULL, *tmp = NULL;
            if (s >= 0 && (k = find_key(&ini, s, e, key)) >= 0) {
                tmp = strdup(strchr(ini.line[k], '=') + 1);
                v = trim(tmp);
                size_t vl = strlen(v);
                if (vl >= 2 && (v[0] == '"' || v[0] == '\'') && v[vl - 1] == v[0]) { v[vl - 1] = 0; v++; }
            } else if (def) {
                tmp = strdup(def);
                v = trim(tmp);
            }
            if (v) { out = realloc(out, strlen(v) + 1); strcpy(out, v); n = strlen(v); }
            free(tmp);
        }
    }
#undef ADD
    ini_free(&ini);
    *len = n;
    return out;
}

/* Copies an answer into the caller's buffer of size units (1 = bytes, 2 = UTF-16 units) as Windows does. */
static int copy_out(const char *src, size_t n, int list, void *buf, int size, int unit)
{
    size_t i, max;
    if (!buf || size <= 0) return 0;
#define PUT(i, c) (unit == 1 ? (void)(((char *)buf)[i] = (char)(c)) : (void)(((uint16_t *)buf)[i] = (uint16_t)(c)))
#define GET(i) (unit == 1 ? (unsigned char)src[i] : ((const uint16_t *)src)[i])
    if (!list) {
        max = n < (size_t)size - 1 ? n : (size_t)size - 1;
        for (i = 0; i < max; i++) PUT(i, GET(i));
        PUT(max, 0);
        return (int)max;
    }
    if (size < 2) { PUT(0, 0); return 0; }
    if (n + 1 <= (size_t)size) {
        for (i = 0; i < n; i++) PUT(i, GET(i));
        PUT(n, 0);
        return n == 0 ? 0 : (int)n;
    }
    for (i = 0; i < (size_t)size - 2; i++) PUT(i, GET(i));
    PUT(size - 2, 0);
    PUT(size - 1, 0);
    return size - 2;
#undef PUT
#undef GET
}

static int get_narrow(const char *sec, const char *key, const char *def, char *buf, int size, const char *file, int lines)
{
    size_t n;
    int list, r;
    char *a = get_profile(sec, key, def, file, lines, &n, &list);
    r = copy_out(a, n, list, buf, size, 1);
    free(a);
    return r;
}

static int get_wide(const uint16_t *sec, const uint16_t *key, const uint16_t *def, uint16_t *buf, int size, const uint16_t *file, int lines)
{
    size_t n, wn;
    int list, r;
    char *s = w2u(sec), *k = w2u(key), *d = w2u(def), *f = w2u(file);
    char *a = get_profile(s, k, d, f, lines, &n, &list), *w;
    w = conv("UTF-16LE", "UTF-8", a, n, &wn);
    r = copy_out(w, wn / 2, list, buf, size, 2);
    free(a); free(w); free(s); free(k); free(d); free(f);
    return r;
}

/* ---------- kernel32 ---------- */

int WritePrivateProfileString(const char *sec, const char *key, const char *val, const char *file)
{ return write_profile(sec, key, val, file); }
int WritePrivateProfileStringA(const char *sec, const char *key, const char *val, const char *file)
{ return write_profile(sec, key, val, file); }
int WritePrivateProfileStringW(const uint16_t *sec, const uint16_t *key, const uint16_t *val, const uint16_t *file)
{
    char *s = w2u(sec), *k = w2u(key), *v = w2u(val), *f = w2u(file);
    int r = write_profile(s, k, v, f);
    free(s); free(k); free(v); free(f);
    return r;
}

int GetPrivateProfileString(const char *sec, const char *key, const char *def, char *buf, int size, const char *file)
{ return get_narrow(sec, key, def, buf, size, file, 0); }
int GetPrivateProfileStringA(const char *sec, const char *key, const char *def, char *buf, int size, const char *file)
{ return get_narrow(sec, key, def, buf, size, file, 0); }
int GetPrivateProfileStringW(const uint16_t *sec, const uint16_t *key, const uint16_t *def, uint16_t *buf, int size, const uint16_t *file)
{ return get_wide(sec, key, def, buf, size, file, 0); }

int GetPrivateProfileSection(const char *sec, char *buf, int size, const char *file)
{ return get_narrow(sec, NULL, NULL, buf, size, file, 1); }
int GetPrivateProfileSectionA(const char *sec, char *buf, int size, const char *file)
{ return get_narrow(sec, NULL, NULL, buf, size, file, 1); }
int GetPrivateProfileSectionW(const uint16_t *sec, uint16_t *buf, int size, const uint16_t *file)
{ return get_wide(sec, NULL, NULL, buf, size, file, 1); }

/* ---------- user32: no other windows here ---------- */

intptr_t SendMessage(intptr_t hwnd, int msg, intptr_t wparam, intptr_t lparam) { return 0; }
intptr_t SendMessageA(intptr_t hwnd, int msg, intptr_t wparam, intptr_t lparam) { return 0; }
intptr_t SendMessageW(intptr_t hwnd, int msg, intptr_t wparam, intptr_t lparam) { return 0; }
intptr_t FindWindow(const void *cls, const void *name) { return 0; }
intptr_t FindWindowA(const void *cls, const void *name) { return 0; }
intptr_t FindWindowW(const void *cls, const void *name) { return 0; }
int SetWindowPos(intptr_t hwnd, intptr_t after, int x, int y, int cx, int cy, int flags) { return 1; }

/* ---------- winmm: no sound device; every command succeeds with an empty answer ---------- */

static int mci(void *ret, int size, int unit)
{
    if (ret && size > 0) { if (unit == 1) *(char *)ret = 0; else *(uint16_t *)ret = 0; }
    return 0;
}
int mciSendString(const char *cmd, char *ret, int size, intptr_t cb) { return mci(ret, size, 1); }
int mciSendStringA(const char *cmd, char *ret, int size, intptr_t cb) { return mci(ret, size, 1); }
int mciSendStringW(const uint16_t *cmd, uint16_t *ret, int size, intptr_t cb) { return mci(ret, size, 2); }

/* ---------- gdi32: the copy is made by the managed copier, if one is set ---------- */

typedef int (*bitblt_fn)(intptr_t dst, int x, int y, int w, int h, intptr_t src, int sx, int sy, int rop);
static bitblt_fn copier;
void SetBitBltCopier(bitblt_fn f) { copier = f; }
int BitBlt(intptr_t dst, int x, int y, int w, int h, intptr_t src, int sx, int sy, int rop)
{
    return copier ? copier(dst, x, y, w, h, src, sx, sy, rop) : 1;
}
