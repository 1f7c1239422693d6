/* Stand-in for KERNEL32.DLL's GetPrivateProfileStringA and WritePrivateProfileStringA,
 * the two calls of M_ini_file, for running under Mono on Linux.  Mono looks kernel32.dll
 * imports up in the process itself, so this library is loaded with LD_PRELOAD.
 * A backslash in the file name is taken as a path separator; section and key names
 * match without regard to case, and blanks around keys and values are dropped. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *path_of(const char *name)
{
    char *p = strdup(name), *c;
    for (c = p; *c; c++)
        if (*c == '\\')
            *c = '/';
    return p;
}

/* The whole file, or NULL when it can't be read. */
static char *read_all(const char *path)
{
    FILE *f = fopen(path, "rb");
    char *buf;
    long len;
    if (!f)
        return NULL;
    fseek(f, 0, SEEK_END);
    len = ftell(f);
    fseek(f, 0, SEEK_SET);
    buf = malloc(len + 1);
    buf[fread(buf, 1, len, f)] = 0;
    fclose(f);
    return buf;
}

static const char *trim(const char *s, const char *end, size_t *n)
{
    while (s < end && isspace((unsigned char)*s))
        s++;
    while (end > s && isspace((unsigned char)end[-1]))
        end--;
    *n = end - s;
    return s;
}

static int same(const char *s, size_t n, const char *name)
{
    return strlen(name) == n && strncasecmp(s, name, n) == 0;
}

/* Finds key in section.  On return *sec_end is where the section ends (or -1 when it
 * is missing); when the key is found, *line and *line_end bound its line and the
 * value (trimmed) is returned with its length in *vn. */
static const char *find(const char *buf, const char *section, const char *key,
                        const char **line, const char **line_end, const char **sec_end, size_t *vn)
{
    const char *p = buf, *eol, *s, *eq;
    size_t n;
    int in = 0;
    *sec_end = NULL;
    while (*p) {
        eol = strchr(p, '\n');
        if (!eol)
            eol = p + strlen(p);
        s = trim(p, eol, &n);
        if (n && *s == '[') {
            if (in)
                return NULL;
            const char *close = memchr(s, ']', n);
            if (close) {
                const char *name = trim(s + 1, close, &n);
                in = same(name, n, section);
            }
        } else if (in && (eq = memchr(s, '=', n)) != NULL) {
            const char *k = trim(s, eq, &n);
            if (same(k, n, key)) {
                *line = p;
                *line_end = eol;
                return trim(eq + 1, eol, vn);
            }
        }
        p = *eol ? eol + 1 : eol;
        if (in)
            *sec_end = p;
    }
    return NULL;
}

int GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                             char *ret, int size, const char *file)
{
    char *path, *buf;
    const char *v = NULL, *line, *line_end, *sec_end;
    size_t n = 0;
    if (size <= 0)
        return 0;
    path = path_of(file);
    buf = read_all(path);
    free(path);
    if (buf)
        v = find(buf, app, key, &line, &line_end, &sec_end, &n);
    if (!v) {
        v = def ? def : "";
        n = strlen(v);
    }
    if (n > (size_t)size - 1)
        n = size - 1;
    memcpy(ret, v, n);
    ret[n] = 0;
    free(buf);
    return (int)n;
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *value, const char *file)
{
    char *path = path_of(file);
    char *buf = read_all(path);
    const char *line, *line_end, *sec_end, *head, *tail;
    size_t vn;
    int found;
    FILE *f;
    if (!buf)
        buf = strdup("");
    found = find(buf, app, key, &line, &line_end, &sec_end, &vn) != NULL;
    if (found) {                /* the key's line is replaced, its line end kept */
        head = line;
        tail = line_end > line && line_end[-1] == '\r' ? line_end - 1 : line_end;
    } else {                    /* the key goes at the end of its section, or of the file */
        head = tail = sec_end ? sec_end : buf + strlen(buf);
    }
    f = fopen(path, "wb");
    free(path);
    if (f) {
        fwrite(buf, 1, head - buf, f);
        if (head > buf && head[-1] != '\n')
            fputs("\r\n", f);
        if (!found && !sec_end)
            fprintf(f, "[%s]\r\n", app);
        fprintf(f, "%s=%s", key, value ? value : "");
        if (!found || !*tail)
            fputs("\r\n", f);
        fputs(tail, f);
        fclose(f);
    }
    free(buf);
    return f != NULL;
}
