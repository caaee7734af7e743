/* Stands in for coredll.dll, the Windows CE system library, for the entry points the program calls
 * (004 Native.vb, Registry.vb, SystemUtil.vb, frmUpdate.vb; 001 Drawing.cs). Built as libcoredll.so
 * and mapped with Mono's dllmap. Strings are UTF-16 (WCHAR), as on CE.
 * - Registry: Mono's own Unix registry store, so Microsoft.Win32.Registry sees the same keys:
 *   a key is a folder (names lower-cased, as Mono does), its values sit in values.xml.
 *   LocalMachine/ClassesRoot/Users under $MONO_REGISTRY_PATH (Mono's default /etc/mono/registry),
 *   CurrentUser under $HOME/.mono/registry/CurrentUser. Every call reads/writes the file.
 *   A missing value answers 87, the code the callers take for "no such value".
 * - Named mutexes: flock()ed files in $TMPDIR/coredll-mutex, so another process finds them.
 *   Mono takes a WaitHandle's handle for its own record and, when finalizing, leaves it alone
 *   if its first int is 0: mutex records start with a 0 and are never freed.
 * - KernelIoControl(IOCTL_HAL_GET_DEVICEID): the host name and /etc/machine-id.
 * - GetDiskFreeSpaceEx: statvfs of the folder. CE paths ("\Storage Card\x") map to "/Storage Card/x".
 * - PlaySound: succeeds when the file is a RIFF/WAVE file (there is no sound device).
 * - GDI and window calls: DIB sections get real pixel memory; window contents and window
 *   handles are Mono's and out of reach, so blits copy nothing and window calls just succeed. */
#define _GNU_SOURCE
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <stdint.h>
#include <errno.h>
#include <unistd.h>
#include <fcntl.h>
#include <dirent.h>
#include <pthread.h>
#include <time.h>
#include <spawn.h>
#include <sys/stat.h>
#include <sys/file.h>
#include <sys/statvfs.h>

typedef uint16_t WCHAR;
typedef int BOOL;
#define ERR_NOT_FOUND 2
#define ERR_NOT_SUPPORTED 50
#define ERR_NO_VALUE 87
#define ERR_INSUFFICIENT_BUFFER 122
#define ERR_ALREADY_EXISTS 183
#define ERR_MORE_DATA 234
#define ERR_NO_MORE_ITEMS 259

static pthread_mutex_t lk = PTHREAD_MUTEX_INITIALIZER;

/* ---------- strings ---------- */
static char *w2u(const WCHAR *w) {
    size_t n = 0, o = 0;
    if (!w) return strdup("");
    while (w[n]) n++;
    char *s = malloc(n * 3 + 1);
    for (size_t i = 0; i < n; i++) {
        uint32_t c = w[i];
        if (c >= 0xD800 && c < 0xDC00 && i + 1 < n) c = 0x10000 + ((c - 0xD800) << 10) + (w[++i] - 0xDC00);
        if (c < 0x80) s[o++] = c;
        else if (c < 0x800) { s[o++] = 0xC0 | c >> 6; s[o++] = 0x80 | (c & 63); }
        else if (c < 0x10000) { s[o++] = 0xE0 | c >> 12; s[o++] = 0x80 | (c >> 6 & 63); s[o++] = 0x80 | (c & 63); }
        else { s = realloc(s, n * 3 + o + 5); s[o++] = 0xF0 | c >> 18; s[o++] = 0x80 | (c >> 12 & 63); s[o++] = 0x80 | (c >> 6 & 63); s[o++] = 0x80 | (c & 63); }
    }
    s[o] = 0;
    return s;
}
/* UTF-8 to UTF-16 into out (may be NULL to count); returns units written, without a terminator */
static int u2w(const char *s, WCHAR *out) {
    int n = 0;
    const unsigned char *p = (const unsigned char *)s;
    while (*p) {
        uint32_t c = *p++;
        if (c >= 0xF0) { c = (c & 7) << 18 | (p[0] & 63) << 12 | (p[1] & 63) << 6 | (p[2] & 63); p += 3; }
        else if (c >= 0xE0) { c = (c & 15) << 12 | (p[0] & 63) << 6 | (p[1] & 63); p += 2; }
        else if (c >= 0xC0) { c = (c & 31) << 6 | (p[0] & 63); p += 1; }
        if (c >= 0x10000) { if (out) { out[n] = 0xD800 + ((c - 0x10000) >> 10); out[n + 1] = 0xDC00 + ((c - 0x10000) & 0x3FF); } n += 2; }
        else { if (out) out[n] = c; n++; }
    }
    return n;
}
/* CE path to a path on this machine */
static char *ce_path(const WCHAR *w) {
    char *s = w2u(w);
    for (char *p = s; *p; p++) if (*p == '\\') *p = '/';
    return s;
}

/* ---------- registry ---------- */
typedef struct { char *name; int type; unsigned char *data; int len; } Value;
typedef struct { Value *v; int n; } Values;

static char **keys; /* handle h (> 0) is keys[h - 1], the key's folder */
static int nkeys;

static char *hive_dir(int h) {
    const char *m = getenv("MONO_REGISTRY_PATH");
    char buf[4096];
    if (!m || !*m) m = "/etc/mono/registry";
    switch ((unsigned)h) {
    case 0x80000000u: snprintf(buf, sizeof buf, "%s/ClassesRoot", m); break;
    case 0x80000001u: snprintf(buf, sizeof buf, "%s/.mono/registry/CurrentUser", getenv("HOME") ? getenv("HOME") : "/tmp"); break;
    case 0x80000002u: snprintf(buf, sizeof buf, "%s/LocalMachine", m); break;
    case 0x80000003u: snprintf(buf, sizeof buf, "%s/Users", m); break;
    default: return (h > 0 && h <= nkeys && keys[h - 1]) ? strdup(keys[h - 1]) : NULL;
    }
    return strdup(buf);
}
static char *key_dir(int h, const WCHAR *sub) {
    char *base = hive_dir(h);
    if (!base) return NULL;
    char *s = w2u(sub), *r = malloc(strlen(base) + strlen(s) + 2), *o;
    strcpy(r, base);
    o = r + strlen(r);
    *o++ = '/';
    for (char *p = s; *p; p++) {
        if (*p == '\\' || *p == '/') { if (o[-1] != '/') *o++ = '/'; }
        else *o++ = (*p >= 'A' && *p <= 'Z') ? *p + 32 : *p;
    }
    while (o > r + strlen(base) && o[-1] == '/') o--;
    *o = 0;
    free(base); free(s);
    return r;
}
static int new_handle(char *dir) {
    for (int i = 0; i < nkeys; i++) if (!keys[i]) { keys[i] = dir; return i + 1; }
    keys = realloc(keys, sizeof(char *) * (nkeys + 1));
    keys[nkeys++] = dir;
    return nkeys;
}
static int is_dir(const char *p) { struct stat st; return stat(p, &st) == 0 && S_ISDIR(st.st_mode); }
static int mkdirs(const char *p) {
    char *t = strdup(p);
    for (char *q = t + 1; *q; q++) if (*q == '/') { *q = 0; mkdir(t, 0755); *q = '/'; }
    int r = mkdir(t, 0755) == 0 || errno == EEXIST;
    free(t);
    return r;
}

static void xml_unescape(char *s) {
    static const char *ent[] = {"&amp;", "&", "&lt;", "<", "&gt;", ">", "&quot;", "\"", "&apos;", "'"};
    char *o = s;
    while (*s) {
        int done = 0;
        if (*s == '&') {
            for (int i = 0; i < 10 && !done; i += 2)
                if (!strncmp(s, ent[i], strlen(ent[i]))) { *o++ = ent[i + 1][0]; s += strlen(ent[i]); done = 1; }
            if (!done && s[1] == '#') {
                char *e; long c = s[2] == 'x' ? strtol(s + 3, &e, 16) : strtol(s + 2, &e, 10);
                if (*e == ';' && c > 0 && c < 0x80) { *o++ = (char)c; s = e + 1; done = 1; }
            }
        }
        if (!done) *o++ = *s++;
    }
    *o = 0;
}
static void put_escaped(FILE *f, const char *s) {
    for (; *s; s++)
        switch (*s) {
        case '&': fputs("&amp;", f); break;
        case '<': fputs("&lt;", f); break;
        case '>': fputs("&gt;", f); break;
        case '"': fputs("&quot;", f); break;
        case '\'': fputs("&apos;", f); break;
        default: fputc(*s, f);
        }
}
static char *attr(const char *tag, const char *end, const char *name) {
    size_t n = strlen(name);
    for (const char *p = tag; p + n + 2 < end; p++)
        if ((p[-1] == ' ' || p[-1] == '\n' || p[-1] == '\t' || p[-1] == '\r') && !strncmp(p, name, n) && p[n] == '=' && (p[n + 1] == '"' || p[n + 1] == '\'')) {
            const char *b = p + n + 2, *q = strchr(b, p[n + 1]);
            char *r = strndup(b, q - b);
            xml_unescape(r);
            return r;
        }
    return NULL;
}
static const char b64[] = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/";
static int unb64(const char *s, unsigned char *out) {
    int n = 0, bits = 0; uint32_t acc = 0;
    for (; *s && *s != '='; s++) {
        const char *p = strchr(b64, *s);
        if (!p || !*s) continue;
        acc = acc << 6 | (p - b64); bits += 6;
        if (bits >= 8) { bits -= 8; out[n++] = acc >> bits & 0xFF; }
    }
    return n;
}
/* text value to its registry bytes: UTF-16 with a terminator */
static void set_text(Value *v, const char *s) {
    int n = u2w(s, NULL);
    v->data = calloc(n + 1, 2); u2w(s, (WCHAR *)v->data); v->len = (n + 1) * 2;
}
static Values load(const char *dir) {
    Values vs = {0, 0};
    char path[4200]; snprintf(path, sizeof path, "%s/values.xml", dir);
    FILE *f = fopen(path, "rb");
    if (!f) return vs;
    fseek(f, 0, SEEK_END); long sz = ftell(f); fseek(f, 0, SEEK_SET);
    char *x = calloc(sz + 1, 1);
    if (fread(x, 1, sz, f) != (size_t)sz) sz = 0;
    fclose(f);
    for (char *p = strstr(x, "<value"); p; p = strstr(p, "<value")) {
        char *gt = strchr(p, '>');
        if (!gt) break;
        if (p[6] != ' ' && p[6] != '\n' && p[6] != '\t' && p[6] != '\r') { p = gt; continue; }
        char *name = attr(p, gt, "name"), *type = attr(p, gt, "type"), *body, *end;
        if (gt[-1] == '/') { body = strdup(""); end = gt; }
        else { end = strstr(gt, "</value>"); if (!end) { free(name); free(type); break; } body = strndup(gt + 1, end - gt - 1); }
        Value v = {name ? name : strdup(""), 1, NULL, 0};
        if (type && !strcmp(type, "int")) { int32_t i = (int32_t)strtol(body, NULL, 10); v.type = 4; v.data = malloc(4); memcpy(v.data, &i, 4); v.len = 4; }
        else if (type && !strcmp(type, "qword")) { int64_t i = strtoll(body, NULL, 10); v.type = 11; v.data = malloc(8); memcpy(v.data, &i, 8); v.len = 8; }
        else if (type && !strcmp(type, "bytearray")) { v.type = 3; v.data = malloc(strlen(body) + 1); v.len = unb64(body, v.data); }
        else if (type && !strcmp(type, "string-array")) {
            int len = 0; WCHAR *w = malloc(4);
            for (char *s = strstr(body, "<string"); s; s = strstr(s + 1, "<string")) {
                char *sg = strchr(s, '>'), *item;
                if (!sg) break;
                if (sg[-1] == '/') item = strdup("");
                else { char *se = strstr(sg, "</string>"); if (!se) break; item = strndup(sg + 1, se - sg - 1); xml_unescape(item); }
                int n = u2w(item, NULL);
                w = realloc(w, (len + n + 2) * 2); u2w(item, w + len); len += n; w[len++] = 0;
                free(item);
            }
            w[len++] = 0;
            v.type = 7; v.data = (unsigned char *)w; v.len = len * 2;
        } else { xml_unescape(body); v.type = (type && !strcmp(type, "expand")) ? 2 : 1; set_text(&v, body); }
        free(type); free(body);
        vs.v = realloc(vs.v, sizeof(Value) * (vs.n + 1)); vs.v[vs.n++] = v;
        p = end;
    }
    free(x);
    return vs;
}
static void free_values(Values *vs) {
    for (int i = 0; i < vs->n; i++) { free(vs->v[i].name); free(vs->v[i].data); }
    free(vs->v);
}
/* UTF-16 text up to the first terminator, as UTF-8 */
static char *text_of(const unsigned char *d, int len) {
    int n = len / 2;
    WCHAR *w = calloc(n + 1, 2);
    memcpy(w, d, n * 2);
    char *s = w2u(w);
    free(w);
    return s;
}
static int save(const char *dir, Values *vs) {
    char path[4200], tmp[4300];
    snprintf(path, sizeof path, "%s/values.xml", dir); snprintf(tmp, sizeof tmp, "%s.%d", path, (int)getpid());
    FILE *f = fopen(tmp, "wb");
    if (!f) return 5;
    fputs("<values>\n", f);
    for (int i = 0; i < vs->n; i++) {
        Value *v = &vs->v[i];
        fputs("<value name=\"", f); put_escaped(f, v->name);
        if (v->type == 4 && v->len >= 4) { int32_t x; memcpy(&x, v->data, 4); fprintf(f, "\" type=\"int\">%d", x); }
        else if (v->type == 11 && v->len >= 8) { int64_t x; memcpy(&x, v->data, 8); fprintf(f, "\" type=\"qword\">%lld", (long long)x); }
        else if (v->type == 1 || v->type == 2) { char *s = text_of(v->data, v->len); fputs(v->type == 1 ? "\" type=\"string\">" : "\" type=\"expand\">", f); put_escaped(f, s); free(s); }
        else if (v->type == 7) {
            fputs("\" type=\"string-array\">", f);
            const WCHAR *w = (const WCHAR *)v->data; int n = v->len / 2;
            for (int k = 0; k < n && w[k];) {
                int e = k; while (e < n && w[e]) e++;
                char *s = text_of((const unsigned char *)(w + k), (e - k) * 2);
                fputs("<string>", f); put_escaped(f, s); fputs("</string>", f); free(s);
                k = e + 1;
            }
        } else {
            fputs("\" type=\"bytearray\">", f);
            for (int k = 0; k < v->len; k += 3) {
                uint32_t a = v->data[k] << 16 | (k + 1 < v->len ? v->data[k + 1] << 8 : 0) | (k + 2 < v->len ? v->data[k + 2] : 0);
                fputc(b64[a >> 18 & 63], f); fputc(b64[a >> 12 & 63], f);
                fputc(k + 1 < v->len ? b64[a >> 6 & 63] : '=', f); fputc(k + 2 < v->len ? b64[a & 63] : '=', f);
            }
        }
        fputs("</value>\n", f);
    }
    fputs("</values>\n", f);
    fclose(f);
    return rename(tmp, path) == 0 ? 0 : 5;
}
static int find_value(Values *vs, const WCHAR *wname) {
    char *name = w2u(wname);
    int r = -1;
    for (int i = 0; i < vs->n && r < 0; i++) if (!strcasecmp(vs->v[i].name, name)) r = i;
    free(name);
    return r;
}
static int sub_names(const char *dir, char ***out) {
    DIR *d = opendir(dir);
    int n = 0;
    *out = NULL;
    if (!d) return 0;
    for (struct dirent *e; (e = readdir(d));) {
        if (e->d_name[0] == '.') continue;
        char p[4400]; snprintf(p, sizeof p, "%s/%s", dir, e->d_name);
        if (!is_dir(p)) continue;
        *out = realloc(*out, sizeof(char *) * (n + 1)); (*out)[n++] = strdup(e->d_name);
    }
    closedir(d);
    for (int i = 1; i < n; i++) for (int j = i; j > 0 && strcmp((*out)[j - 1], (*out)[j]) > 0; j--) { char *t = (*out)[j]; (*out)[j] = (*out)[j - 1]; (*out)[j - 1] = t; }
    return n;
}
static void free_names(char **v, int n) { for (int i = 0; i < n; i++) free(v[i]); free(v); }
/* copies a name into a caller's buffer of *len chars; *len becomes the name's length */
static int put_name(const char *s, WCHAR *buf, int *len) {
    int n = u2w(s, NULL);
    if (!buf || n + 1 > *len) { *len = n; return ERR_MORE_DATA; }
    u2w(s, buf); buf[n] = 0; *len = n;
    return 0;
}

int RegOpenKeyEx(int hKey, const WCHAR *sub, int options, int sam, int *result) {
    pthread_mutex_lock(&lk);
    char *dir = key_dir(hKey, sub);
    int r = ERR_NOT_FOUND;
    if (dir && is_dir(dir)) { *result = new_handle(dir); r = 0; } else free(dir);
    pthread_mutex_unlock(&lk);
    return r;
}
int RegCreateKeyEx(int hKey, const WCHAR *sub, int reserved, const WCHAR *cls, int options, int sam, void *sec, int *result, int *disposition) {
    pthread_mutex_lock(&lk);
    char *dir = key_dir(hKey, sub);
    int r = ERR_NOT_FOUND;
    if (dir) {
        int existed = is_dir(dir);
        if (existed || mkdirs(dir)) { *result = new_handle(dir); if (disposition) *disposition = existed ? 2 : 1; r = 0; dir = NULL; }
        else r = 5;
    }
    free(dir);
    pthread_mutex_unlock(&lk);
    return r;
}
int RegCloseKey(int hKey) {
    pthread_mutex_lock(&lk);
    if (hKey > 0 && hKey <= nkeys) { free(keys[hKey - 1]); keys[hKey - 1] = NULL; }
    pthread_mutex_unlock(&lk);
    return 0;
}
int RegFlushKey(int hKey) { return 0; /* every change is already in its file */ }

int RegQueryValueEx(int hKey, const WCHAR *name, int reserved, int *type, unsigned char *data, int *cb) {
    pthread_mutex_lock(&lk);
    char *dir = hive_dir(hKey);
    int r = ERR_NO_VALUE;
    if (dir) {
        Values vs = load(dir);
        int i = find_value(&vs, name);
        if (i >= 0) {
            Value *v = &vs.v[i];
            if (type) *type = v->type;
            r = 0;
            if (data) { if (*cb < v->len) r = ERR_MORE_DATA; else memcpy(data, v->data, v->len); }
            if (cb) *cb = v->len;
        }
        free_values(&vs);
    } else r = 6;
    free(dir);
    pthread_mutex_unlock(&lk);
    return r;
}
int RegSetValueExW(int hKey, const WCHAR *name, int reserved, int type, const unsigned char *data, int cb) {
    pthread_mutex_lock(&lk);
    char *dir = hive_dir(hKey);
    int r = 6;
    if (dir && mkdirs(dir)) {
        Values vs = load(dir);
        int i = find_value(&vs, name);
        if (i < 0) { vs.v = realloc(vs.v, sizeof(Value) * (vs.n + 1)); i = vs.n++; vs.v[i].name = w2u(name); vs.v[i].data = NULL; }
        free(vs.v[i].data);
        vs.v[i].type = type; vs.v[i].len = cb < 0 ? 0 : cb;
        vs.v[i].data = malloc(vs.v[i].len + 1); if (cb > 0) memcpy(vs.v[i].data, data, cb);
        r = save(dir, &vs);
        free_values(&vs);
    }
    free(dir);
    pthread_mutex_unlock(&lk);
    return r;
}
int RegDeleteValue(int hKey, const WCHAR *name) {
    pthread_mutex_lock(&lk);
    char *dir = hive_dir(hKey);
    int r = 6;
    if (dir) {
        Values vs = load(dir);
        int i = find_value(&vs, name);
        if (i < 0) r = ERR_NO_VALUE;
        else { free(vs.v[i].name); free(vs.v[i].data); vs.v[i] = vs.v[--vs.n]; r = save(dir, &vs); }
        free_values(&vs);
    }
    free(dir);
    pthread_mutex_unlock(&lk);
    return r;
}
static void remove_tree(const char *dir) {
    char **names; int n = sub_names(dir, &names);
    for (int i = 0; i < n; i++) { char p[4400]; snprintf(p, sizeof p, "%s/%s", dir, names[i]); remove_tree(p); }
    free_names(names, n);
    char p[4200]; snprintf(p, sizeof p, "%s/values.xml", dir); unlink(p);
    rmdir(dir);
}
int RegDeleteKey(int hKey, const WCHAR *sub) {
    pthread_mutex_lock(&lk);
    char *dir = key_dir(hKey, sub), *base = hive_dir(hKey);
    int r = ERR_NOT_FOUND;
    if (dir && base && strcmp(dir, base) && is_dir(dir)) { remove_tree(dir); r = is_dir(dir) ? 5 : 0; }
    free(dir); free(base);
    pthread_mutex_unlock(&lk);
    return r;
}
int RegEnumKeyEx(int hKey, int index, WCHAR *name, int *len, int reserved, unsigned char *cls, int clsLen, int ft) {
    pthread_mutex_lock(&lk);
    char *dir = hive_dir(hKey), **names = NULL;
    int n = dir ? sub_names(dir, &names) : 0, r = ERR_NO_MORE_ITEMS;
    if (index >= 0 && index < n) r = put_name(names[index], name, len);
    free_names(names, n); free(dir);
    pthread_mutex_unlock(&lk);
    return r;
}
int RegEnumValue(int hKey, int index, WCHAR *name, int *len, int reserved, int type, unsigned char *data, int dataLen) {
    pthread_mutex_lock(&lk);
    char *dir = hive_dir(hKey);
    int r = ERR_NO_MORE_ITEMS;
    if (dir) {
        Values vs = load(dir);
        if (index >= 0 && index < vs.n) r = put_name(vs.v[index].name, name, len);
        free_values(&vs);
    }
    free(dir);
    pthread_mutex_unlock(&lk);
    return r;
}
int RegQueryInfoKey(int hKey, WCHAR *cls, int *clsLen, int reserved, int *subKeys, int *maxSubLen, int *maxClsLen,
                    int *values, int *maxNameLen, int *maxValueLen, int sec, int ft) {
    pthread_mutex_lock(&lk);
    char *dir = hive_dir(hKey), **names = NULL;
    int r = 6;
    if (dir) {
        int n = sub_names(dir, &names), m = 0;
        Values vs = load(dir);
        if (cls && clsLen && *clsLen > 0) cls[0] = 0;
        if (clsLen) *clsLen = 0;
        if (maxClsLen) *maxClsLen = 0;
        for (int i = 0; i < n; i++) if (u2w(names[i], NULL) > m) m = u2w(names[i], NULL);
        if (subKeys) *subKeys = n;
        if (maxSubLen) *maxSubLen = m;
        m = 0; int d = 0;
        for (int i = 0; i < vs.n; i++) { if (u2w(vs.v[i].name, NULL) > m) m = u2w(vs.v[i].name, NULL); if (vs.v[i].len > d) d = vs.v[i].len; }
        if (values) *values = vs.n;
        if (maxNameLen) *maxNameLen = m;
        if (maxValueLen) *maxValueLen = d;
        free_values(&vs); free_names(names, n);
        r = 0;
    }
    free(dir);
    pthread_mutex_unlock(&lk);
    return r;
}

/* ---------- mutexes ---------- */
#define MUTEX_MAGIC 0x4d555458
typedef struct {
    int zero, magic; /* zero first: see the note at the top */
    int life, own;   /* named: shared lock while open; exclusive lock while owned */
    int count;
    pthread_t owner;
    pthread_mutex_t m;
    pthread_cond_t c;
} Mutex;

static int lock_within(int fd, long long deadline_ms, long long now_ms) {
    for (;;) {
        if (flock(fd, LOCK_EX | LOCK_NB) == 0) return 1;
        if (deadline_ms >= 0 && now_ms >= deadline_ms) return 0;
        usleep(10000); now_ms += 10;
    }
}
static long long now_ms(void) { struct timespec t; clock_gettime(CLOCK_MONOTONIC, &t); return t.tv_sec * 1000LL + t.tv_nsec / 1000000; }

unsigned WaitForSingleObject(void *h, int ms);

void *CreateMutex(void *attrs, BOOL initialOwner, const WCHAR *name) {
    Mutex *mx = calloc(1, sizeof(Mutex));
    int exists = 0;
    mx->magic = MUTEX_MAGIC; mx->life = mx->own = -1;
    pthread_mutex_init(&mx->m, NULL); pthread_cond_init(&mx->c, NULL);
    if (name && name[0]) {
        const char *t = getenv("TMPDIR");
        char *n = w2u(name), dir[1024], path[3072];
        for (char *p = n; *p; p++) if (*p == '/') *p = '_';
        snprintf(dir, sizeof dir, "%s/coredll-mutex", t && *t ? t : "/tmp");
        mkdir(dir, 01777);
        snprintf(path, sizeof path, "%s/%.1000s", dir, n);
        mx->life = open(path, O_RDWR | O_CREAT | O_CLOEXEC, 0666);
        strcat(path, ".owner");
        mx->own = open(path, O_RDWR | O_CREAT | O_CLOEXEC, 0666);
        free(n);
        if (mx->life < 0 || mx->own < 0) { int e = errno; free(mx); errno = e; return NULL; }
        /* an exclusive lock is refused while any other handle keeps its shared one */
        exists = flock(mx->life, LOCK_EX | LOCK_NB) != 0;
        flock(mx->life, LOCK_SH);
    }
    if (initialOwner && !exists) WaitForSingleObject(mx, -1);
    errno = exists ? ERR_ALREADY_EXISTS : 0;
    return mx;
}
unsigned WaitForSingleObject(void *h, int ms) {
    Mutex *mx = h;
    if (!mx || mx->magic != MUTEX_MAGIC) { errno = 6; return 0xFFFFFFFFu; }
    long long start = now_ms(), deadline = ms < 0 ? -1 : start + ms;
    pthread_mutex_lock(&mx->m);
    if (mx->count > 0 && pthread_equal(mx->owner, pthread_self())) { mx->count++; pthread_mutex_unlock(&mx->m); return 0; }
    while (mx->count > 0) {
        if (deadline < 0) pthread_cond_wait(&mx->c, &mx->m);
        else {
            struct timespec ts; clock_gettime(CLOCK_REALTIME, &ts);
            long long left = deadline - now_ms();
            if (left <= 0) { pthread_mutex_unlock(&mx->m); return 0x102; }
            ts.tv_sec += left / 1000; ts.tv_nsec += (left % 1000) * 1000000;
            if (ts.tv_nsec >= 1000000000) { ts.tv_sec++; ts.tv_nsec -= 1000000000; }
            pthread_cond_timedwait(&mx->c, &mx->m, &ts);
        }
    }
    if (mx->own >= 0 && !lock_within(mx->own, deadline, now_ms())) { pthread_mutex_unlock(&mx->m); return 0x102; }
    mx->owner = pthread_self(); mx->count = 1;
    pthread_mutex_unlock(&mx->m);
    return 0;
}
BOOL ReleaseMutex(void *h) {
    Mutex *mx = h;
    if (!mx || mx->magic != MUTEX_MAGIC) { errno = 6; return 0; }
    pthread_mutex_lock(&mx->m);
    int ok = mx->count > 0 && pthread_equal(mx->owner, pthread_self());
    if (ok && --mx->count == 0) { if (mx->own >= 0) flock(mx->own, LOCK_UN); pthread_cond_broadcast(&mx->c); }
    pthread_mutex_unlock(&mx->m);
    if (!ok) errno = 288; /* ERROR_NOT_OWNER */
    return ok;
}
BOOL CloseHandle(void *h) {
    Mutex *mx = h;
    if (!mx || (intptr_t)h == -1) { errno = 6; return 0; }
    if (mx->magic == MUTEX_MAGIC) {
        pthread_mutex_lock(&mx->m);
        if (mx->life >= 0) close(mx->life);
        if (mx->own >= 0) close(mx->own);
        mx->life = mx->own = -1; mx->count = 0; mx->magic = 0;
        pthread_mutex_unlock(&mx->m);
    }
    return 1;
}

/* ---------- device ---------- */
#define IOCTL_HAL_GET_DEVICEID 0x01010054
/* DEVICE_ID: size, preset id offset/bytes, platform id offset/bytes, then the ids */
BOOL KernelIoControl(int code, void *in, int inSize, unsigned char *out, int outSize, int *returned) {
    if (code != IOCTL_HAL_GET_DEVICEID) { errno = ERR_NOT_SUPPORTED; return 0; }
    char host[256] = "", mid[64] = "";
    unsigned char plat[16];
    FILE *f = fopen("/etc/machine-id", "r");
    if (!f) f = fopen("/var/lib/dbus/machine-id", "r");
    if (!f || !fgets(mid, sizeof mid, f) || strlen(mid) < 32) { if (f) fclose(f); errno = ERR_NOT_SUPPORTED; return 0; }
    fclose(f);
    for (int i = 0; i < 16; i++) { unsigned x; sscanf(mid + 2 * i, "%2x", &x); plat[i] = x; }
    gethostname(host, sizeof host - 1);
    int hl = strlen(host), need = 20 + hl + 16;
    if (!out || outSize < need) { if (out && outSize >= 4) memcpy(out, &need, 4); errno = ERR_INSUFFICIENT_BUFFER; return 0; }
    int hdr[5] = {need, 20, hl, 20 + hl, 16};
    memcpy(out, hdr, 20); memcpy(out + 20, host, hl); memcpy(out + 20 + hl, plat, 16);
    if (returned) *returned = need;
    return 1;
}
BOOL GetDiskFreeSpaceEx(const WCHAR *dir, long long *freeAvail, long long *total, long long *totalFree) {
    char *p = ce_path(dir);
    struct statvfs s;
    int r = statvfs(*p ? p : "/", &s);
    int e = errno;
    free(p);
    if (r != 0) { errno = e; return 0; }
    if (freeAvail) *freeAvail = (long long)s.f_bavail * s.f_frsize;
    if (total) *total = (long long)s.f_blocks * s.f_frsize;
    if (totalFree) *totalFree = (long long)s.f_bfree * s.f_frsize;
    return 1;
}
BOOL PlaySoundW(const WCHAR *name, int hmod, int flags) {
    char *p = ce_path(name), hdr[12];
    FILE *f = fopen(p, "rb");
    int ok = f && fread(hdr, 1, 12, f) == 12 && !memcmp(hdr, "RIFF", 4) && !memcmp(hdr + 8, "WAVE", 4);
    if (f) fclose(f);
    free(p);
    return ok;
}

/* ---------- memory, shell ---------- */
void *LocalAlloc(int flags, int size) { return (flags & 0x40) ? calloc(1, size > 0 ? size : 1) : malloc(size > 0 ? size : 1); }
void *LocalFree(void *p) { free(p); return NULL; }

typedef struct {
    uint32_t cbSize, fMask; void *hwnd; WCHAR *lpVerb, *lpFile, *lpParameters, *lpDirectory; int nShow;
    void *hInstApp, *lpIDList, *lpClass, *hkeyClass; uint32_t dwHotKey; void *hIcon, *hProcess;
} SHELLEXECUTEINFO;
extern char **environ;
BOOL ShellExecuteEx(SHELLEXECUTEINFO *ex) {
    if (!ex || !ex->lpFile) { errno = ERR_NO_VALUE; return 0; }
    char *file = ce_path(ex->lpFile), *params = ex->lpParameters ? w2u(ex->lpParameters) : strdup("");
    char *argv[] = {file, params[0] ? params : NULL, NULL};
    pid_t pid;
    int r = access(file, X_OK) == 0 ? posix_spawn(&pid, file, NULL, NULL, argv, environ) : ERR_NOT_FOUND;
    if (r == 0) ex->hProcess = (void *)(intptr_t)pid;
    free(file); free(params);
    if (r) { errno = ERR_NOT_FOUND; return 0; }
    return 1;
}

/* ---------- GDI and windows ---------- */
#define DC_MAGIC 0x44432020
#define BMP_MAGIC 0x424d5020
typedef struct { int zero, magic; void *selected; } Dc;
typedef struct { int zero, magic; unsigned char *bits; } Bmp;
typedef struct { uint32_t biSize; int32_t biWidth, biHeight; uint16_t biPlanes, biBitCount; } BitmapInfoHeader;

void *GetDC(void *hwnd) { Dc *d = calloc(1, sizeof(Dc)); d->magic = DC_MAGIC; return d; }
void *CreateCompatibleDC(void *hdc) { return GetDC(NULL); }
void *CreateDIBSection(void *hdc, const BitmapInfoHeader *h, unsigned colors, void **bits, void *file, unsigned offset) {
    if (!h || h->biWidth <= 0 || h->biHeight == 0 || !h->biBitCount) { if (bits) *bits = NULL; return NULL; }
    long rows = h->biHeight < 0 ? -(long)h->biHeight : h->biHeight;
    long stride = ((long)h->biWidth * h->biBitCount + 31) / 32 * 4;
    Bmp *b = calloc(1, sizeof(Bmp));
    b->magic = BMP_MAGIC;
    b->bits = calloc(1, stride * rows + 64);
    if (bits) *bits = b->bits;
    return b;
}
void *SelectObject(void *hdc, void *obj) {
    Dc *d = hdc;
    if (!d || d->magic != DC_MAGIC) return NULL;
    void *old = d->selected;
    d->selected = obj;
    return old;
}
BOOL DeleteObject(void *obj) {
    Bmp *b = obj;
    if (!b) return 0;
    if (b->magic == BMP_MAGIC) { free(b->bits); b->bits = NULL; b->magic = 0; }
    else if (b->magic == DC_MAGIC) b->magic = 0;
    return 1;
}
BOOL DeleteDC(void *hdc) { return DeleteObject(hdc); }
int ReleaseDC(void *hwnd, void *hdc) { return DeleteObject(hdc); }
BOOL BitBlt(void *dst, int x, int y, int w, int h, void *src, int sx, int sy, unsigned rop) { return dst != NULL; }
BOOL GetWindowRect(void *hwnd, int *rect) { if (rect) memset(rect, 0, 16); return 1; }
void *GetCapture(void) { return NULL; }
BOOL MoveWindow(void *hwnd, int x, int y, int w, int h, BOOL repaint) { return 1; }
int GetWindowLong(void *hwnd, int index) { return 0; }
int SetWindowLong(void *hwnd, int index, int value) { return 0; }
