/*
 * stubs/win32: stand-in for the Windows DLLs that the console (001) and the agent (002) call
 * through DllImport/Declare, for Mono on Linux. Each program's <exe>.config maps the DLL names
 * (Kernel32, kernel32.dll, advapi32.dll, Advapi32, imagehlp.dll) here with <dllmap>.
 *  - kernel32 Get/WritePrivateProfileStringA: real INI files; backslashes in the path are
 *    taken as slashes. CloseHandle succeeds.
 *  - imagehlp MakeSureDirectoryPathExists: creates the folders before the last separator.
 *  - advapi32 registry and privilege calls: the Windows registry and tokens are not rebuilt.
 *    No key is found, no key is loaded, and adjusting a privilege is refused.
 * Strings come as char* (Ansi, and Auto is Ansi under Mono on Linux). Failures set errno,
 * which Mono hands on as the last Win32 error.
 */
#include <ctype.h>
#include <errno.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>

#define ERROR_FILE_NOT_FOUND 2
#define ERROR_INVALID_HANDLE 6
#define ERROR_NO_MORE_ITEMS 259
#define ERROR_PRIVILEGE_NOT_HELD 1314

/* ---------- paths ---------- */

static char *unix_path(const char *p)
{
    char *s = strdup(p ? p : ""), *c;
    for (c = s; *c; c++)
        if (*c == '\\')
            *c = '/';
    return s;
}

/* Whole file, NUL-terminated; an empty text when the file is missing. */
static char *slurp(const char *path, size_t *len)
{
    FILE *f = fopen(path, "rb");
    char *buf;
    long n = 0;
    if (f && fseek(f, 0, SEEK_END) == 0)
        n = ftell(f), rewind(f);
    buf = malloc(n > 0 ? n + 1 : 1);
    *len = f && n > 0 ? fread(buf, 1, n, f) : 0;
    buf[*len] = 0;
    if (f)
        fclose(f);
    return buf;
}

/* ---------- INI lines ---------- */

typedef struct {
    const char *start, *end, *next; /* line text [start,end), next line at next */
    const char *name, *name_end;    /* section name, or key name */
    const char *val, *val_end;      /* value of a key line */
    int is_section, is_key;
} line_t;

static void trim(const char **s, const char **e)
{
    while (*s < *e && isspace((unsigned char)**s))
        (*s)++;
    while (*e > *s && isspace((unsigned char)(*e)[-1]))
        (*e)--;
}

/* Reads the line at p; returns 0 at the end of the text. */
static int read_line(const char *p, line_t *l)
{
    const char *eq;
    if (!*p)
        return 0;
    memset(l, 0, sizeof *l);
    l->start = p;
    l->end = p + strcspn(p, "\r\n");
    l->next = l->end + (l->end[0] == '\r' && l->end[1] == '\n' ? 2 : l->end[0] ? 1 : 0);
    l->name = l->start, l->name_end = l->end;
    trim(&l->name, &l->name_end);
    if (l->name < l->name_end && *l->name == '[') {
        l->is_section = 1;
        l->name++;
        eq = memchr(l->name, ']', l->name_end - l->name);
        if (eq)
            l->name_end = eq;
        trim(&l->name, &l->name_end);
    } else if (l->name < l->name_end && *l->name != ';'
               && (eq = memchr(l->name, '=', l->name_end - l->name))) {
        l->is_key = 1;
        l->val = eq + 1, l->val_end = l->name_end;
        l->name_end = eq;
        trim(&l->name, &l->name_end);
        trim(&l->val, &l->val_end);
    }
    return 1;
}

static int same(const char *s, const char *e, const char *name)
{
    size_t n = strlen(name);
    return (size_t)(e - s) == n && strncasecmp(s, name, n) == 0;
}

/* ---------- kernel32 ---------- */

/* Section names (app NULL), key names (key NULL) or one value, as Windows returns them. */
int GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                             char *buf, int size, const char *file)
{
    char *path = unix_path(file), *text, *list;
    size_t len, used = 0, n;
    const char *p, *d, *de;
    int in = 0, found = 0, ret;
    line_t l;

    if (!buf || size <= 0) {
        free(path);
        return 0;
    }
    text = slurp(path, &len);
    list = malloc(len + (def ? strlen(def) : 0) + 2);
    for (p = text; read_line(p, &l); p = l.next) {
        if (l.is_section) {
            in = app && same(l.name, l.name_end, app);
            if (!app) {
                memcpy(list + used, l.name, l.name_end - l.name);
                used += l.name_end - l.name;
                list[used++] = 0;
            }
        } else if (in && l.is_key && !key) {
            memcpy(list + used, l.name, l.name_end - l.name);
            used += l.name_end - l.name;
            list[used++] = 0;
        } else if (in && l.is_key && same(l.name, l.name_end, key) && !found) {
            memcpy(list, l.val, l.val_end - l.val);
            used = l.val_end - l.val;
            found = 1;
        }
    }
    if (!used && app && !found) { /* missing value, or no keys: the default */
        d = def ? def : "", de = d + strlen(d);
        trim(&d, &de);
        memcpy(list, d, de - d);
        used = de - d;
        key = "";
    }
    if (key) { /* one string, cut to size - 1 */
        n = used < (size_t)size ? used : (size_t)size - 1;
        memcpy(buf, list, n);
        buf[n] = 0;
    } else { /* a list ends in two NULs; cut short it returns size - 2 */
        n = used + 1 <= (size_t)size ? used : size >= 2 ? (size_t)size - 2 : 0;
        memcpy(buf, list, n);
        buf[n] = 0;
        if (n + 1 < (size_t)size)
            buf[n + 1] = 0;
    }
    ret = (int)n;
    free(list);
    free(text);
    free(path);
    return ret;
}

/* Writes key=value, creating the file; a NULL value deletes the key, a NULL key the section. */
int WritePrivateProfileStringA(const char *app, const char *key, const char *value,
                               const char *file)
{
    char *path = unix_path(file), *text, *out;
    size_t len, cut_from = 0, cut_to = 0, val_from = 0, add_len;
    const char *p, *sec = NULL, *sec_end = NULL, *ins = NULL;
    int in = 0, hit = 0, ok = 1, lf;
    line_t l;
    FILE *f;

    if (!app) {
        free(path);
        return 1;
    }
    text = slurp(path, &len);
    for (p = text; read_line(p, &l); p = l.next) {
        if (l.is_section) {
            if (in)
                sec_end = l.start;
            in = !sec && same(l.name, l.name_end, app);
            if (in)
                sec = l.start, ins = l.next;
        } else if (in && l.name < l.name_end) {
            ins = l.next;
            if (key && l.is_key && !hit && same(l.name, l.name_end, key))
                hit = 1, cut_from = l.start - text, cut_to = l.next - text, val_from = l.val - text;
        }
    }
    if (sec && !sec_end)
        sec_end = text + len;

    out = malloc(len + strlen(app) + (key ? strlen(key) : 0) + (value ? strlen(value) : 0) + 16);
    add_len = 0;
    if (!key || !value) { /* delete the section or the key */
        if (!sec || (key && !hit)) {
            free(out), free(text), free(path);
            return 1;
        }
        if (!key)
            cut_from = sec - text, cut_to = sec_end - text;
    } else {
        if (hit) { /* the key keeps its spelling, the value is replaced */
            cut_from = val_from;
            cut_to = val_from + strcspn(text + val_from, "\r\n");
        } else if (sec) {
            cut_from = cut_to = ins - text;
        } else {
            cut_from = cut_to = len;
        }
        lf = cut_from > 0 && text[cut_from - 1] != '\n' && !hit;
        if (hit)
            add_len = sprintf(out + cut_from, "%s", value);
        else
            add_len = sprintf(out + cut_from, "%s%s%s%s%s=%s\r\n", lf ? "\r\n" : "",
                              sec ? "" : "[", sec ? "" : app, sec ? "" : "]\r\n", key, value);
    }
    memmove(out + cut_from + add_len, text + cut_to, len - cut_to);
    memcpy(out, text, cut_from);
    if (!(f = fopen(path, "wb")) || fwrite(out, 1, cut_from + add_len + len - cut_to, f)
                                         != cut_from + add_len + len - cut_to)
        ok = 0;
    if (f && fclose(f) != 0)
        ok = 0;
    free(out), free(text), free(path);
    return ok;
}

int CloseHandle(void *h)
{
    (void)h;
    return 1;
}

/* ---------- imagehlp ---------- */

/* Creates every folder up to the last separator; the part after it is a file name. */
long MakeSureDirectoryPathExists(const char *dir)
{
    char *path = unix_path(dir), *c;
    long ok = 1;
    for (c = path + 1; *c && ok; c++) {
        if (*c != '/')
            continue;
        *c = 0;
        if (mkdir(path, 0777) != 0 && errno != EEXIST)
            ok = 0;
        *c = '/';
    }
    free(path);
    return ok;
}

/* ---------- advapi32: no registry, no privileges ---------- */

int RegOpenKeyEx(void *key, const char *sub, int opt, int sam, int *result)
{
    (void)key, (void)sub, (void)opt, (void)sam;
    if (result)
        *result = 0;
    return ERROR_FILE_NOT_FOUND;
}

int RegQueryValueEx(void *key, const char *name, int res, int *type, void *data, int *size)
{
    (void)key, (void)name, (void)res, (void)type, (void)data, (void)size;
    return ERROR_INVALID_HANDLE;
}

int RegSetValueEx(void *key, const char *name, int res, void *type, void *data, void *size)
{
    (void)key, (void)name, (void)res, (void)type, (void)data, (void)size;
    return ERROR_INVALID_HANDLE;
}

int RegEnumKeyEx(void *key, int i, char *name, int *size, void *r, void *c, void *cs, void *t)
{
    (void)key, (void)i, (void)name, (void)size, (void)r, (void)c, (void)cs, (void)t;
    return ERROR_NO_MORE_ITEMS;
}

int RegEnumValue(void *key, int i, char *name, int *size, void *r, void *t, void *d, void *ds)
{
    (void)key, (void)i, (void)name, (void)size, (void)r, (void)t, (void)d, (void)ds;
    return ERROR_NO_MORE_ITEMS;
}

int RegCloseKey(void *key)
{
    (void)key;
    return 0;
}

int RegLoadKey(void *key, const char *sub, const char *file)
{
    (void)key, (void)sub, (void)file;
    return ERROR_PRIVILEGE_NOT_HELD;
}

int RegUnLoadKey(void *key, const char *sub)
{
    (void)key, (void)sub;
    return ERROR_PRIVILEGE_NOT_HELD;
}

/* A name looks up to LUID 0 and the token opens, but no privilege is granted. */
int LookupPrivilegeValue(const char *sys, const char *name, unsigned int *luid)
{
    (void)sys, (void)name;
    if (luid)
        luid[0] = luid[1] = 0;
    return 1;
}

int OpenProcessToken(void *process, int access, void **token)
{
    (void)process, (void)access;
    if (token)
        *token = NULL;
    return 1;
}

int AdjustTokenPrivileges(void *token, int all, void *state, int len, void *prev, void *ret)
{
    (void)token, (void)all, (void)state, (void)len, (void)prev, (void)ret;
    errno = ERROR_PRIVILEGE_NOT_HELD;
    return 0;
}
