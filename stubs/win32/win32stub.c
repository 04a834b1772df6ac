/*
 * stubs/win32: stand-in for the Windows DLLs that the console (001) and the agent (002) call
 * through DllImport/Declare, for Mono on Linux. Each program's <exe>.config maps the DLL names
 * (Kernel32, kernel32.dll, advapi32.dll, Advapi32, imagehlp.dll) here with <dllmap>.
 *  - kernel32 Get/WritePrivateProfileStringA: real INI files; backslashes in the path are
 *    taken as slashes. CloseHandle succeeds.
 *  - imagehlp MakeSureDirectoryPathExists: creates the folders before the last separator.
 *  - advapi32 registry calls the agent makes (RegOpenKeyEx, RegQueryValueEx, RegEnumKeyEx,
 *    RegSetValueEx, RegCloseKey on HKEY_LOCAL_MACHINE and HKEY_USERS): they read and write Mono's
 *    own registry store, the one Microsoft.Win32.Registry uses ($MONO_REGISTRY_PATH, else
 *    /etc/mono/registry), so keys written with that API are found here and the other way round.
 *  - advapi32 hive and privilege calls: hives and tokens are not rebuilt. No hive is loaded
 *    (RegLoadKey, RegUnLoadKey), and adjusting a privilege is refused.
 * Strings come as char* (Ansi, and Auto is Ansi under Mono on Linux). Failures set errno,
 * which Mono hands on as the last Win32 error.
 */
#include <ctype.h>
#include <dirent.h>
#include <dlfcn.h>
#include <errno.h>
#include <stdint.h>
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

/* ---------- advapi32: Mono's registry store ---------- */

/* Mono's Microsoft.Win32.Registry keeps HKEY_LOCAL_MACHINE and HKEY_USERS in folders of its
 * machine store ($MONO_REGISTRY_PATH, else <Mono's config dir>/mono/registry): LocalMachine and
 * Users, one folder a subkey, named in lower case, with the key's values in values.xml:
 *   <values>
 *   <value name="DisplayName"
 *   type="string">XML-escaped text</value>
 *   </values>
 * Types: string (REG_SZ), expand (REG_EXPAND_SZ), int (REG_DWORD), qword (REG_QWORD),
 * bytearray (REG_BINARY, Base64), string-array (REG_MULTI_SZ, one <string> child each).
 * An open key is a small handle into a table of folders. */

#define ERROR_SUCCESS 0
#define ERROR_ACCESS_DENIED 5
#define ERROR_INVALID_PARAMETER 87
#define ERROR_MORE_DATA 234
#define HKEY_LOCAL_MACHINE ((int)0x80000002)
#define HKEY_USERS ((int)0x80000003)
#define REG_SZ 1
#define REG_EXPAND_SZ 2
#define REG_BINARY 3
#define REG_DWORD 4
#define REG_MULTI_SZ 7
#define REG_QWORD 11

static char **open_keys;
static int open_count;

/* The folder of a root key or of an open key (malloc'd), or NULL for an unknown handle. Mono's
 * config dir is the running Mono's (mono_get_config_dir), /etc on Debian. */
static char *key_dir(void *key)
{
    int h = (int)(intptr_t)key;
    const char *store = getenv("MONO_REGISTRY_PATH"), *etc = "/etc", *(*config_dir)(void);
    char *dir;
    if (h != HKEY_LOCAL_MACHINE && h != HKEY_USERS)
        return h > 0 && h <= open_count && open_keys[h - 1] ? strdup(open_keys[h - 1]) : NULL;
    if (!store && (config_dir = (const char *(*)(void))dlsym(RTLD_DEFAULT, "mono_get_config_dir")))
        etc = config_dir();
    dir = malloc(strlen(store ? store : etc) + 32);
    sprintf(dir, "%s%s/%s", store ? store : etc, store ? "" : "/mono/registry",
            h == HKEY_USERS ? "Users" : "LocalMachine");
    return dir;
}

static char *values_file(const char *dir)
{
    char *path = malloc(strlen(dir) + 12);
    sprintf(path, "%s/values.xml", dir);
    return path;
}

static const char *const entities[] = {"&lt;", "&gt;", "&quot;", "&apos;", "&amp;"};

static char *escape(const char *s, size_t n)
{
    char *out = malloc(n * 6 + 1), *o = out;
    const char *c;
    for (; n--; s++)
        if (*s && (c = strchr("<>\"'&", *s)))
            o += sprintf(o, "%s", entities[c - "<>\"'&"]);
        else
            *o++ = *s;
    *o = 0;
    return out;
}

static char *unescape(const char *s, const char *e, size_t *len)
{
    char *out = malloc(e - s + 1), *o = out;
    int i;
    while (s < e) {
        for (i = 0; i < 5 && strncmp(s, entities[i], strlen(entities[i])); i++)
            ;
        *o++ = i < 5 ? "<>\"'&"[i] : *s;
        s += i < 5 ? strlen(entities[i]) : 1;
    }
    *o = 0;
    if (len)
        *len = o - out;
    return out;
}

typedef struct {
    const char *start, *end;     /* the whole <value> element */
    const char *text, *text_end; /* its content, escaped */
    char *name, *type;           /* unescaped attributes, NULL when missing */
} value_t;

static char *attribute(const char *tag, const char *tag_end, const char *name)
{
    size_t n = strlen(name);
    const char *p, *q;
    for (p = tag; p + n + 3 < tag_end; p++)
        if (isspace((unsigned char)*p) && !strncmp(p + 1, name, n) && !strncmp(p + n + 1, "=\"", 2)
            && (q = memchr(p + n + 3, '"', tag_end - (p + n + 3))))
            return unescape(p + n + 3, q, NULL);
    return NULL;
}

/* Reads the <value> element at or after p; returns 0 when there is none. */
static int next_value(const char *p, value_t *v)
{
    const char *tag_end;
    memset(v, 0, sizeof *v);
    while ((p = strstr(p, "<value")) && !isspace((unsigned char)p[6]))
        p++;
    if (!p || !(tag_end = strchr(p, '>')))
        return 0;
    v->start = p;
    v->name = attribute(p, tag_end, "name");
    v->type = attribute(p, tag_end, "type");
    v->text = v->text_end = v->end = tag_end + 1;
    if (tag_end[-1] != '/' && (v->text_end = strstr(v->text, "</value>")))
        v->end = v->text_end + 8;
    else if (tag_end[-1] != '/')
        v->text_end = v->end = v->text + strlen(v->text);
    return 1;
}

/* A value's data as Windows returns it (malloc'd), its type in *type; NULL for an unknown type. */
static char *value_data(const value_t *v, int *type, size_t *len)
{
    static const char *digits = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/";
    char *data = unescape(v->text, v->text_end, len), *s;
    const char *p, *d, *e;
    long long number;
    unsigned bits = 0;
    int nbits = 0;
    if (!strcmp(v->type, "string") || !strcmp(v->type, "expand")) {
        *type = v->type[0] == 's' ? REG_SZ : REG_EXPAND_SZ;
        ++*len; /* with its NUL */
    } else if (!strcmp(v->type, "int") || !strcmp(v->type, "qword")) {
        number = strtoll(data, NULL, 10);
        *type = v->type[0] == 'i' ? REG_DWORD : REG_QWORD;
        *len = *type == REG_DWORD ? 4 : 8;
        data = realloc(data, 8);
        memcpy(data, &number, 8); /* little-endian: a DWORD is the first 4 bytes */
    } else if (!strcmp(v->type, "bytearray")) {
        *type = REG_BINARY;
        for (*len = 0, p = data; *p && *p != '='; p++)
            if ((d = strchr(digits, *p)) && (bits = bits << 6 | (d - digits), nbits += 6) >= 8)
                data[(*len)++] = (char)(bits >> (nbits -= 8));
    } else if (!strcmp(v->type, "string-array")) {
        *type = REG_MULTI_SZ;
        for (*len = 0, p = v->text; (p = strstr(p, "<string")) && p < v->text_end; p = e) {
            p = strchr(p, '>') + 1;
            e = p[-2] == '/' ? p : strstr(p, "</string>");
            s = unescape(p, e, NULL);
            strcpy(data + *len, s);
            *len += strlen(s) + 1;
            free(s);
        }
        data[(*len)++] = 0;
    } else {
        free(data);
        data = NULL;
    }
    return data;
}

int RegOpenKeyEx(void *key, const char *sub, int opt, int sam, int *result)
{
    char *dir = key_dir(key), *path, *c;
    struct stat st;
    int i;
    (void)opt, (void)sam; /* the 64-bit view flag changes nothing: Mono has one view */
    if (result)
        *result = 0;
    if (!dir)
        return ERROR_INVALID_HANDLE;
    path = malloc(strlen(dir) + strlen(sub ? sub : "") + 2);
    sprintf(path, "%s/%s", dir, sub ? sub : "");
    for (c = path + strlen(dir); *c; c++)
        *c = *c == '\\' ? '/' : tolower((unsigned char)*c);
    free(dir);
    if (stat(path, &st) != 0 || !S_ISDIR(st.st_mode)) {
        free(path);
        return ERROR_FILE_NOT_FOUND;
    }
    for (i = 0; i < open_count && open_keys[i]; i++)
        ;
    if (i == open_count)
        open_keys = realloc(open_keys, ++open_count * sizeof *open_keys);
    open_keys[i] = path;
    if (result)
        *result = i + 1;
    return ERROR_SUCCESS;
}

/* Value names match exactly, as in Mono's own registry API. */
int RegQueryValueEx(void *key, const char *name, int res, int *type, void *data, int *size)
{
    char *dir = key_dir(key), *path, *text, *found = NULL;
    const char *p;
    size_t len = 0;
    int t = 0, ret;
    value_t v;
    (void)res;
    if (!dir)
        return ERROR_INVALID_HANDLE;
    path = values_file(dir);
    text = slurp(path, &len);
    for (p = text; !found && next_value(p, &v); p = v.end) {
        if (v.name && v.type && !strcmp(v.name, name ? name : ""))
            found = value_data(&v, &t, &len);
        free(v.name), free(v.type);
    }
    free(text), free(path), free(dir);
    if (!found)
        return ERROR_FILE_NOT_FOUND;
    if (type)
        *type = t;
    ret = data && size && (size_t)*size < len ? ERROR_MORE_DATA : ERROR_SUCCESS;
    if (data && ret == ERROR_SUCCESS)
        memcpy(data, found, len);
    if (size)
        *size = (int)len;
    free(found);
    return ret;
}

/* Writes a REG_SZ, REG_EXPAND_SZ or REG_DWORD value into the key's values.xml, keeping the others. */
int RegSetValueEx(void *key, const char *name, int res, intptr_t type, const char *data, intptr_t size)
{
    char *dir = key_dir(key), *path, *text, *out, *o, *esc_name, *val;
    const char *p;
    size_t len;
    value_t v;
    FILE *f;
    int ok;
    (void)res;
    if (!dir)
        return ERROR_INVALID_HANDLE;
    if ((type == REG_SZ || type == REG_EXPAND_SZ) && data) {
        val = escape(data, strnlen(data, size));
    } else if (type == REG_DWORD && data && size >= 4) {
        val = malloc(16);
        sprintf(val, "%d", *(const int *)data);
    } else {
        free(dir);
        return ERROR_INVALID_PARAMETER;
    }
    esc_name = escape(name ? name : "", strlen(name ? name : ""));
    path = values_file(dir);
    text = slurp(path, &len);
    o = out = malloc(2 * len + strlen(esc_name) + strlen(val) + 64);
    o += sprintf(o, "<values>\n");
    for (p = text; next_value(p, &v); p = v.end) {
        if (!v.name || strcmp(v.name, name ? name : ""))
            o += sprintf(o, "%.*s\n", (int)(v.end - v.start), v.start);
        free(v.name), free(v.type);
    }
    sprintf(o, "<value name=\"%s\"\ntype=\"%s\">%s</value>\n</values>", esc_name,
            type == REG_SZ ? "string" : type == REG_DWORD ? "int" : "expand", val);
    ok = (f = fopen(path, "wb")) && fputs(out, f) >= 0;
    if (f && fclose(f) != 0)
        ok = 0;
    free(out), free(text), free(path), free(esc_name), free(val), free(dir);
    return ok ? ERROR_SUCCESS : ERROR_ACCESS_DENIED;
}

/* Subkey names in the order Windows gives them: sorted without regard to case. */
static int by_name(const void *a, const void *b)
{
    return strcasecmp(*(char *const *)a, *(char *const *)b);
}

int RegEnumKeyEx(void *key, int i, char *name, int *size, void *r, void *c, void *cs, void *t)
{
    char *dir = key_dir(key), **names = NULL, *path;
    DIR *d;
    struct dirent *e;
    struct stat st;
    int n = 0, k, ret = ERROR_NO_MORE_ITEMS;
    (void)r, (void)c, (void)cs, (void)t;
    if (!dir)
        return ERROR_INVALID_HANDLE;
    for (d = opendir(dir); d && (e = readdir(d));) {
        path = malloc(strlen(dir) + strlen(e->d_name) + 2);
        sprintf(path, "%s/%s", dir, e->d_name);
        if (strcmp(e->d_name, ".") && strcmp(e->d_name, "..") && stat(path, &st) == 0
            && S_ISDIR(st.st_mode)) {
            names = realloc(names, (n + 1) * sizeof *names);
            names[n++] = strdup(e->d_name);
        }
        free(path);
    }
    if (d)
        closedir(d);
    if (n)
        qsort(names, n, sizeof *names, by_name);
    if (i >= 0 && i < n) { /* *size counts the NUL; the name's length comes back without it */
        ret = size && (size_t)*size > strlen(names[i]) ? ERROR_SUCCESS : ERROR_MORE_DATA;
        if (ret == ERROR_SUCCESS)
            strcpy(name, names[i]), *size = (int)strlen(names[i]);
    }
    for (k = 0; k < n; k++)
        free(names[k]);
    free(names), free(dir);
    return ret;
}

/* Declared by the agent, never called: no value is listed. */
int RegEnumValue(void *key, int i, char *name, int *size, void *r, void *t, void *d, void *ds)
{
    (void)key, (void)i, (void)name, (void)size, (void)r, (void)t, (void)d, (void)ds;
    return ERROR_NO_MORE_ITEMS;
}

int RegCloseKey(void *key)
{
    int h = (int)(intptr_t)key;
    if (h == HKEY_LOCAL_MACHINE || h == HKEY_USERS)
        return ERROR_SUCCESS;
    if (h <= 0 || h > open_count || !open_keys[h - 1])
        return ERROR_INVALID_HANDLE;
    free(open_keys[h - 1]);
    open_keys[h - 1] = NULL;
    return ERROR_SUCCESS;
}

/* ---------- advapi32: no hives, no privileges ---------- */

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
