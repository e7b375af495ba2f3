/* Stand-in for the Windows kernel32/Gdi32/shell32 functions TunerReminder calls,
 * for running it under Mono on Linux (loaded through <dllmap> in the exe.config).
 * Build: gcc -shared -fPIC -O2 -o libwin32stub.so win32.c -ldl
 * Strings arrive as UTF-8 (Mono's marshaling of ANSI strings on Linux). */
#include <ctype.h>
#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/wait.h>
#include <spawn.h>

extern char **environ;

/* Copy of path with '\' turned into '/' (the program builds "dir\TunerReminder.ini"). */
static char *fix_path(const char *p)
{
    char *s = p ? strdup(p) : NULL;
    for (char *c = s; c && *c; c++)
        if (*c == '\\') *c = '/';
    return s;
}

/* Whole file into memory, NUL-terminated; NULL if it can't be read. */
static char *read_all(const char *path, long *len)
{
    FILE *f = fopen(path, "rb");
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    *len = ftell(f);
    fseek(f, 0, SEEK_SET);
    char *b = malloc(*len + 1);
    if (b && fread(b, 1, *len, f) != (size_t)*len) { free(b); b = NULL; }
    if (b) b[*len] = 0;
    fclose(f);
    return b;
}

/* Trim the span [*s, *e) of blanks. */
static void trim(const char **s, const char **e)
{
    while (*s < *e && isspace((unsigned char)**s)) (*s)++;
    while (*e > *s && isspace((unsigned char)(*e)[-1])) (*e)--;
}

/* Does the span equal name, ignoring case? */
static int span_is(const char *s, const char *e, const char *name)
{
    return (size_t)(e - s) == strlen(name) && strncasecmp(s, name, e - s) == 0;
}

/* One parsed line: a section header [name], a key=value, or other (ns..ne = trimmed line). */
typedef struct { const char *ns, *ne, *vs, *ve; int kind; } Line; /* kind: 0 other, 1 section, 2 key */

static void parse_line(const char *s, const char *e, Line *l)
{
    const char *eq;
    trim(&s, &e);
    l->ns = s; l->ne = e; l->kind = 0;
    if (s < e && *s == '[') {
        const char *c = memchr(s, ']', e - s);
        l->ns = s + 1; l->ne = c ? c : e; l->kind = 1;
        trim(&l->ns, &l->ne);
    } else if (s < e && *s != ';' && (eq = memchr(s, '=', e - s))) {
        l->ns = s; l->ne = eq; l->vs = eq + 1; l->ve = e; l->kind = 2;
        trim(&l->ns, &l->ne);
        trim(&l->vs, &l->ve);
    }
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *buf, int size, const char *file)
{
    char *path = fix_path(file), *data = NULL;
    long len = 0;
    const char *val = def ? def : "", *vend = val + strlen(val);
    if (path && section && key) data = read_all(path, &len);
    int insec = 0;
    for (const char *p = data; p && *p; ) {
        const char *nl = strchr(p, '\n'), *end = nl ? nl : p + strlen(p);
        Line l;
        parse_line(p, end, &l);
        if (l.kind == 1) insec = span_is(l.ns, l.ne, section);
        else if (l.kind == 2 && insec && span_is(l.ns, l.ne, key)) {
            val = l.vs; vend = l.ve;
            /* Windows drops one pair of matching quotes around the value. */
            if (vend - val >= 2 && (*val == '"' || *val == '\'') && vend[-1] == *val) { val++; vend--; }
            break;
        }
        p = nl ? nl + 1 : end;
    }
    int n = 0, units = 0;
    if (buf && size > 0) {
        n = vend - val < size - 1 ? (int)(vend - val) : size - 1;
        while (n > 0 && n < vend - val && (val[n] & 0xC0) == 0x80) n--; /* don't cut a UTF-8 char */
        memmove(buf, val, n);
        buf[n] = 0;
    }
    /* Return the length in UTF-16 units, not bytes: Mono turns the UTF-8 buffer back
     * into a .NET string and the caller cuts it with Substring(0, count). */
    for (int i = 0; i < n; i++)
        units += ((buf[i] & 0xC0) != 0x80) + ((unsigned char)buf[i] >= 0xF0);
    free(data);
    free(path);
    return units;
}

/* value NULL deletes the key; key NULL deletes the whole section. */
int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file)
{
    char *path = fix_path(file), *data;
    long len = 0;
    if (!path || !section) { free(path); return 0; }
    data = read_all(path, &len);
    if (!data) { data = strdup(""); len = 0; }
    const char *eol = strstr(data, "\r\n") ? "\r\n" : "\n";
    /* Offsets into data: section start/end, end of its last non-blank line, key line span. */
    long sec = -1, secend = len, ins = -1, ks = -1, ke = -1;
    const char *kn = key;                          /* key name as spelled in the file */
    int knlen = key ? (int)strlen(key) : 0;
    for (long p = 0; p < len; ) {
        char *nl = memchr(data + p, '\n', len - p);
        long next = nl ? nl - data + 1 : len;
        Line l;
        parse_line(data + p, data + next, &l);
        if (l.kind == 1) {
            if (sec >= 0) { secend = p; break; }
            if (span_is(l.ns, l.ne, section)) { sec = p; ins = next; }
        } else if (sec >= 0) {
            if (l.ns != l.ne) ins = next;         /* end of last non-blank line */
            if (l.kind == 2 && key && ks < 0 && span_is(l.ns, l.ne, key)) {
                ks = p; ke = next; kn = l.ns; knlen = l.ne - l.ns;
            }
        }
        p = next;
    }
    /* Nothing to write when deleting a missing key or section. */
    int ok = 1;
    if (!key ? sec >= 0 : (ks >= 0 || value)) {
        FILE *f = fopen(path, "wb");
        if (!f) ok = 0;
        else {
            if (!key) {                           /* delete section */
                fwrite(data, 1, sec, f);
                fwrite(data + secend, 1, len - secend, f);
            } else if (ks >= 0) {                 /* replace or delete existing key */
                fwrite(data, 1, ks, f);
                if (value) fprintf(f, "%.*s=%s%s", knlen, kn, value, eol);
                fwrite(data + ke, 1, len - ke, f);
            } else {                              /* add key, and section if needed */
                long at = sec >= 0 ? ins : len;
                fwrite(data, 1, at, f);
                if (at > 0 && data[at - 1] != '\n') fputs(eol, f);
                if (sec < 0) fprintf(f, "[%s]%s", section, eol);
                fprintf(f, "%s=%s%s", key, value, eol);
                fwrite(data + at, 1, len - at, f);
            }
            ok = fclose(f) == 0;
        }
    }
    free(data);
    free(path);
    return ok;
}

/* Returns a libgdiplus GpRegion* that Mono's Region.FromHrgn accepts, or NULL.
 * The corners are not rounded: a plain rectangle is good enough here.
 * GDI+ must already be started (System.Drawing does that on first use). */
void *CreateRoundRectRgn(int left, int top, int right, int bottom, int w, int h)
{
    typedef struct { int X, Y, Width, Height; } GpRect;
    static int (*create)(const GpRect *, void **);
    void *region = NULL;
    (void)w; (void)h;
    if (!create) {
        void *lib = dlopen("libgdiplus.so.0", RTLD_NOW);
        if (!lib) lib = dlopen("libgdiplus.so", RTLD_NOW);
        if (lib) create = (int (*)(const GpRect *, void **))dlsym(lib, "GdipCreateRegionRectI");
        if (!create) return NULL;
    }
    GpRect r = { left, top, right - left, bottom - top };
    return create(&r, &region) == 0 ? region : NULL;
}

/* Opens file (a URL) with xdg-open in the background. The short-lived sh only checks
 * that xdg-open exists and starts it detached; it is waited for, xdg-open is not.
 * Returns 42 (> 32) on success, 2 (file not found) on failure, as Windows does. */
int ShellExecuteA(void *hwnd, const char *op, const char *file, const char *params,
                  const char *dir, int show)
{
    static const char script[] =
        "command -v xdg-open >/dev/null || exit 1; xdg-open \"$1\" >/dev/null 2>&1 &";
    char *argv[] = { "sh", "-c", (char *)script, "sh", (char *)file, NULL };
    pid_t pid;
    int st;
    (void)hwnd; (void)op; (void)params; (void)dir; (void)show;
    if (!file || !*file || posix_spawnp(&pid, "sh", NULL, NULL, argv, environ) != 0)
        return 2;
    if (waitpid(pid, &st, 0) != pid || !WIFEXITED(st) || WEXITSTATUS(st) != 0)
        return 2;
    return 42;
}

int ShellExecute(void *hwnd, const char *op, const char *file, const char *params,
                 const char *dir, int show)
{
    return ShellExecuteA(hwnd, op, file, params, dir, show);
}
