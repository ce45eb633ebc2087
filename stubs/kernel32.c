/* Stand-in for the two calls of Windows' kernel32 that readINI.ReadINI (readINI/src/ReadINI.cs)
 * makes: GetPrivateProfileStringA and WritePrivateProfileStringA, which read and write INI files
 * ("[section]" lines, then "key=value" lines). Built as libkernel32.so next to readINI.dll, where
 * Mono looks for the "kernel32" library (the build of BinaryEditor.vbproj runs gcc on this file).
 * Mono passes each VBByRefStr string as a char pointer to a copy, and reads the returned buffer back.
 * Section and key names match without regard to case; blanks around names and values are dropped;
 * a '\' in a path is read as '/'. A write replaces the value in place and keeps every other line. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

/* Where a key was found, and where a new key of its section would go. */
struct spot {
    const char *sec_end;        /* after the section's last non-blank line; NULL: no section */
    const char *val, *val_end;  /* the key's value, trimmed; NULL: no key */
};

static char *unix_path(const char *path)
{
    char *p = strdup(path), *c;
    for (c = p; *c; c++)
        if (*c == '\\') *c = '/';
    return p;
}

/* The whole file, NUL-terminated, or NULL when it can't be read. */
static char *load(const char *path, long *len)
{
    FILE *f = fopen(path, "rb");
    char *t;
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    *len = ftell(f);
    rewind(f);
    t = calloc(1, *len + 1);
    *len = (long)fread(t, 1, *len, f);
    fclose(f);
    return t;
}

static void trim(const char **b, const char **e)
{
    while (*b < *e && (**b == ' ' || **b == '\t')) (*b)++;
    while (*e > *b && ((*e)[-1] == ' ' || (*e)[-1] == '\t')) (*e)--;
}

static int same(const char *b, const char *e, const char *name)
{
    const char *nb = name, *ne = name + strlen(name);
    trim(&b, &e);
    trim(&nb, &ne);
    return e - b == ne - nb && strncasecmp(b, nb, e - b) == 0;
}

/* Looks for the key in the first section of that name. */
static void find(const char *t, const char *sec, const char *key, struct spot *s)
{
    const char *p = t;
    int in = 0;
    memset(s, 0, sizeof *s);
    while (*p) {
        const char *e = p + strcspn(p, "\r\n"), *next = e, *b = p, *c = e, *eq;
        if (*next == '\r') next++;
        if (*next == '\n') next++;
        trim(&b, &c);
        if (b < c && *b == '[') {
            const char *r = memchr(b, ']', c - b);
            if (in) return;
            in = same(b + 1, r ? r : c, sec);
            if (in) s->sec_end = next;
        } else if (in && b < c) {
            s->sec_end = next;
            eq = memchr(b, '=', c - b);
            if (eq && same(b, eq, key)) {
                s->val = eq + 1;
                s->val_end = c;
                trim(&s->val, &s->val_end);
                return;
            }
        }
        p = next;
    }
}

int GetPrivateProfileStringA(const char *sec, const char *key, const char *def,
                             char *buf, int size, const char *file)
{
    char *path = unix_path(file), *t;
    const char *b = def ? def : "", *e = b + strlen(b);
    long n;
    int len = 0;
    struct spot s;

    t = load(path, &n);
    if (t) {
        find(t, sec, key, &s);
        if (s.val) {
            b = s.val;
            e = s.val_end;
        }
    }
    trim(&b, &e);
    if (size > 0) {
        len = e - b < size - 1 ? (int)(e - b) : size - 1;
        memcpy(buf, b, len);
        buf[len] = 0;
    }
    free(t);
    free(path);
    return len;
}

int WritePrivateProfileStringA(const char *sec, const char *key, const char *val, const char *file)
{
    char *path = unix_path(file), *t;
    const char *eol, *at, *sb = sec, *se = sec + strlen(sec), *kb = key, *ke = key + strlen(key);
    const char *vb = val, *ve = val + strlen(val);
    long n = 0;
    int ok;
    struct spot s;
    FILE *f;

    t = load(path, &n);
    if (!t) t = calloc(1, 1);
    eol = n == 0 || strstr(t, "\r\n") ? "\r\n" : "\n";
    trim(&sb, &se);
    trim(&kb, &ke);
    trim(&vb, &ve);
    find(t, sec, key, &s);
    f = fopen(path, "wb");
    if (!f) {
        free(t);
        free(path);
        return 0;
    }
    if (s.val) {
        fwrite(t, 1, s.val - t, f);
        fwrite(vb, 1, ve - vb, f);
        fputs(s.val_end, f);
    } else {
        at = s.sec_end ? s.sec_end : t + n;
        fwrite(t, 1, at - t, f);
        if (at > t && at[-1] != '\n') fputs(eol, f);
        if (!s.sec_end) fprintf(f, "[%.*s]%s", (int)(se - sb), sb, eol);
        fprintf(f, "%.*s=%.*s%s", (int)(ke - kb), kb, (int)(ve - vb), vb, eol);
        fputs(at, f);
    }
    ok = !ferror(f);
    ok = fclose(f) == 0 && ok;
    free(t);
    free(path);
    return ok;
}
