/*
 * Stand-in for KERNEL32.DLL's GetPrivateProfileStringA and WritePrivateProfileStringA,
 * the only two calls CHGHEX makes (src/PrivateProfileString.vb). Mono has no Win32 API, so
 * App.config maps KERNEL32.DLL to this library, built with gcc beside CHGHEX.exe.
 * It reads and writes the INI file for real: '\' in the path is read as '/', section and
 * key names match without regard to case, and new lines end in CRLF.
 */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

static char *to_local_path(const char *path)
{
    char *p = strdup(path), *c;
    for (c = p; *c; c++)
        if (*c == '\\') *c = '/';
    return p;
}

/* The whole file as one NUL-terminated string, or NULL when it can't be read. */
static char *read_file(const char *path)
{
    char *local_path = to_local_path(path), *text = NULL;
    FILE *f = fopen(local_path, "rb");
    long n;
    free(local_path);
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    fseek(f, 0, SEEK_SET);
    text = malloc(n + 1);
    n = (long)fread(text, 1, n, f);
    text[n] = '\0';
    fclose(f);
    return text;
}

/* Compares s[0..len) with name, ignoring case and the blanks around s. */
static int same_name(const char *s, size_t len, const char *name)
{
    while (len && isspace((unsigned char)*s)) { s++; len--; }
    while (len && isspace((unsigned char)s[len - 1])) len--;
    return len == strlen(name) && strncasecmp(s, name, len) == 0;
}

/* One line of text: [start, end) without its line break, next is where the next line starts. */
struct line { const char *start, *end, *next; };

static int next_line(const char *p, struct line *l)
{
    if (!*p) return 0;
    l->start = p;
    while (*p && *p != '\n') p++;
    l->next = *p ? p + 1 : p;
    if (p > l->start && p[-1] == '\r') p--;
    l->end = p;
    return 1;
}

/* 1 and the name's span when the line is "[name]". */
static int is_section(const struct line *l, const char **name, size_t *len)
{
    const char *s = l->start, *e = l->end;
    while (s < e && isspace((unsigned char)*s)) s++;
    while (e > s && isspace((unsigned char)e[-1])) e--;
    if (e - s < 2 || *s != '[' || e[-1] != ']') return 0;
    *name = s + 1;
    *len = (size_t)(e - s - 2);
    return 1;
}

/* The '=' of a "key=value" line whose key is the given one, else NULL. */
static const char *key_value(const struct line *l, const char *key)
{
    const char *eq = memchr(l->start, '=', (size_t)(l->end - l->start));
    if (eq && same_name(l->start, (size_t)(eq - l->start), key)) return eq;
    return NULL;
}

int GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                             char *buf, int size, const char *file)
{
    char *text = read_file(file);
    const char *value = def ? def : "", *p, *name, *eq;
    size_t len = strlen(value), n;
    int in_section = 0;
    struct line l;

    for (p = text ? text : ""; next_line(p, &l); p = l.next) {
        if (is_section(&l, &name, &n)) {
            if (in_section) break;
            in_section = same_name(name, n, app);
        } else if (in_section && (eq = key_value(&l, key))) {
            value = eq + 1;
            len = (size_t)(l.end - value);
            while (len && isspace((unsigned char)*value)) { value++; len--; }
            while (len && isspace((unsigned char)value[len - 1])) len--;
            break;
        }
    }
    if (size <= 0) { free(text); return 0; }
    if (len > (size_t)size - 1) len = (size_t)size - 1;
    memcpy(buf, value, len);
    buf[len] = '\0';
    free(text);
    return (int)len;
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *value, const char *file)
{
    char *text = read_file(file), *local_path;
    const char *p, *name, *insert_at = NULL, *eq = NULL, *line_end = NULL;
    size_t n;
    int in_section = 0;
    struct line l;
    FILE *f;

    if (!text) text = strdup("");
    for (p = text; next_line(p, &l); p = l.next) {
        if (is_section(&l, &name, &n)) {
            if (in_section) break;
            in_section = same_name(name, n, app);
            if (in_section) insert_at = l.next;
        } else if (in_section) {
            if ((eq = key_value(&l, key))) {
                line_end = l.end;
                break;
            }
            if (l.end > l.start) insert_at = l.next;
        }
    }

    local_path = to_local_path(file);
    f = fopen(local_path, "wb");
    free(local_path);
    if (!f) { free(text); return 0; }
    if (eq) {
        fwrite(text, 1, (size_t)(eq + 1 - text), f);
        fputs(value, f);
        fputs(line_end, f);
    } else if (in_section) {
        fwrite(text, 1, (size_t)(insert_at - text), f);
        if (insert_at > text && insert_at[-1] != '\n') fputs("\r\n", f);
        fprintf(f, "%s=%s\r\n", key, value);
        fputs(insert_at, f);
    } else {
        fputs(text, f);
        n = strlen(text);
        if (n && text[n - 1] != '\n') fputs("\r\n", f);
        fprintf(f, "[%s]\r\n%s=%s\r\n", app, key, value);
    }
    fclose(f);
    free(text);
    return 1;
}
