/* Stand-in for Windows' kernel32.dll on other systems: the private-profile (INI) functions that
 * src/nortalia/nortaliaINI.vb imports and that the program reaches, built as libkernel32.so by
 * src/misaNia.vbproj and found through the dllmap in src/App.config. Section and key names match
 * without regard to case, as on Windows; the file is kept as UTF-8 text. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

typedef struct { char **line; int n; } ini_t;

/* UTF-16 from the caller to a new UTF-8 string; NULL stays NULL. */
static char *utf8(const uint16_t *s)
{
    size_t n = 0, i;
    char *out, *p;
    if (!s) return NULL;
    while (s[n]) n++;
    out = p = malloc(n * 3 + 1);
    for (i = 0; i < n; i++) {
        uint32_t c = s[i];
        if (c >= 0xD800 && c < 0xDC00 && i + 1 < n && s[i + 1] >= 0xDC00 && s[i + 1] < 0xE000)
            c = 0x10000 + ((c - 0xD800) << 10) + (s[++i] - 0xDC00);
        if (c < 0x80) *p++ = c;
        else if (c < 0x800) { *p++ = 0xC0 | c >> 6; *p++ = 0x80 | (c & 0x3F); }
        else if (c < 0x10000) { *p++ = 0xE0 | c >> 12; *p++ = 0x80 | (c >> 6 & 0x3F); *p++ = 0x80 | (c & 0x3F); }
        else { *p++ = 0xF0 | c >> 18; *p++ = 0x80 | (c >> 12 & 0x3F); *p++ = 0x80 | (c >> 6 & 0x3F); *p++ = 0x80 | (c & 0x3F); }
    }
    *p = 0;
    return out;
}

/* UTF-8 into the caller's UTF-16 buffer of size units, cut to fit; returns the units written. */
static int utf16(const char *s, uint16_t *buf, int size)
{
    const unsigned char *p = (const unsigned char *)s;
    int n = 0;
    if (size <= 0) return 0;
    while (*p) {
        uint32_t c = *p++;
        if (c >= 0xF0) { c = (c & 0x07) << 18; c |= (*p++ & 0x3F) << 12; c |= (*p++ & 0x3F) << 6; c |= *p++ & 0x3F; }
        else if (c >= 0xE0) { c = (c & 0x0F) << 12; c |= (*p++ & 0x3F) << 6; c |= *p++ & 0x3F; }
        else if (c >= 0xC0) { c = (c & 0x1F) << 6; c |= *p++ & 0x3F; }
        if (c >= 0x10000) {
            if (n + 2 > size - 1) break;
            buf[n++] = 0xD800 + ((c - 0x10000) >> 10);
            buf[n++] = 0xDC00 + ((c - 0x10000) & 0x3FF);
        } else {
            if (n + 1 > size - 1) break;
            buf[n++] = c;
        }
    }
    buf[n] = 0;
    return n;
}

static void load(ini_t *f, const char *path)
{
    char text[4096];
    FILE *fp = fopen(path, "r");
    f->line = NULL;
    f->n = 0;
    if (!fp) return;
    while (fgets(text, sizeof text, fp)) {
        text[strcspn(text, "\r\n")] = 0;
        f->line = realloc(f->line, (f->n + 1) * sizeof *f->line);
        f->line[f->n++] = strdup(text);
    }
    fclose(fp);
}

static int save_free(ini_t *f, const char *path)
{
    int i;
    FILE *fp = fopen(path, "w");
    for (i = 0; i < f->n; i++) {
        if (fp) fprintf(fp, "%s\n", f->line[i]);
        free(f->line[i]);
    }
    free(f->line);
    return fp != NULL && fclose(fp) == 0;
}

static void free_ini(ini_t *f)
{
    while (f->n) free(f->line[--f->n]);
    free(f->line);
}

static const char *skip_blanks(const char *s)
{
    while (*s == ' ' || *s == '\t') s++;
    return s;
}

/* The section's header line, or -1. */
static int find_section(ini_t *f, const char *name)
{
    size_t len = strlen(name);
    int i;
    for (i = 0; i < f->n; i++) {
        const char *s = skip_blanks(f->line[i]);
        if (*s == '[' && strncasecmp(s + 1, name, len) == 0 && s[1 + len] == ']') return i;
    }
    return -1;
}

/* The line after the section's last line. */
static int section_end(ini_t *f, int sec)
{
    int i = sec + 1;
    while (i < f->n && *skip_blanks(f->line[i]) != '[') i++;
    return i;
}

/* The key's line within the section, or -1. */
static int find_key(ini_t *f, int sec, const char *key)
{
    size_t len = strlen(key);
    int i, end;
    if (sec < 0) return -1;
    for (i = sec + 1, end = section_end(f, sec); i < end; i++) {
        const char *s = skip_blanks(f->line[i]);
        if (strncasecmp(s, key, len) == 0 && *skip_blanks(s + len) == '=') return i;
    }
    return -1;
}

/* A new copy of the key's value, or NULL when the file, section or key is missing. */
static char *lookup(const char *path, const char *app, const char *key)
{
    ini_t f;
    int i;
    char *value = NULL;
    if (!path || !app || !key) return NULL;
    load(&f, path);
    i = find_key(&f, find_section(&f, app), key);
    if (i >= 0) {
        char *end;
        value = strdup(skip_blanks(strchr(f.line[i], '=') + 1));
        end = value + strlen(value);
        while (end > value && (end[-1] == ' ' || end[-1] == '\t')) *--end = 0;
    }
    free_ini(&f);
    return value;
}

static void remove_lines(ini_t *f, int from, int to)
{
    int i;
    for (i = from; i < to; i++) free(f->line[i]);
    memmove(f->line + from, f->line + to, (f->n - to) * sizeof *f->line);
    f->n -= to - from;
}

static void insert_line(ini_t *f, int at, char *text)
{
    f->line = realloc(f->line, (f->n + 1) * sizeof *f->line);
    memmove(f->line + at + 1, f->line + at, (f->n - at) * sizeof *f->line);
    f->line[at] = text;
    f->n++;
}

static char *join(const char *a, const char *between, const char *b, const char *after)
{
    char *s = malloc(strlen(a) + strlen(between) + strlen(b) + strlen(after) + 1);
    sprintf(s, "%s%s%s%s", a, between, b, after);
    return s;
}

int GetPrivateProfileStringW(const uint16_t *app, const uint16_t *key, const uint16_t *def,
                             uint16_t *buf, int size, const uint16_t *file)
{
    char *a = utf8(app), *k = utf8(key), *path = utf8(file), *d = utf8(def);
    char *value = lookup(path, a, k);
    int n = utf16(value ? value : d ? d : "", buf, size);
    free(a); free(k); free(path); free(d); free(value);
    return n;
}

unsigned int GetPrivateProfileIntA(const char *app, const char *key, int def, const char *file)
{
    char *value = lookup(file, app, key);
    int n = value ? (int)strtol(value, NULL, 10) : def;
    free(value);
    return (unsigned int)n;
}

/* A NULL value deletes the key, a NULL key the section; all NULL only flushes. */
int WritePrivateProfileStringW(const uint16_t *app, const uint16_t *key, const uint16_t *value,
                               const uint16_t *file)
{
    char *a = utf8(app), *k = utf8(key), *v = utf8(value), *path = utf8(file);
    ini_t f;
    int sec, i, ok = 1;
    if (a && path) {
        load(&f, path);
        sec = find_section(&f, a);
        if (!k) {
            if (sec >= 0) remove_lines(&f, sec, section_end(&f, sec));
        } else if (!v) {
            if ((i = find_key(&f, sec, k)) >= 0) remove_lines(&f, i, i + 1);
        } else if ((i = find_key(&f, sec, k)) >= 0) {
            free(f.line[i]);
            f.line[i] = join(k, "=", v, "");
        } else if (sec >= 0) {
            for (i = section_end(&f, sec); i > sec + 1 && *skip_blanks(f.line[i - 1]) == 0; i--) ;
            insert_line(&f, i, join(k, "=", v, ""));
        } else {
            insert_line(&f, f.n, join("[", a, "]", ""));
            insert_line(&f, f.n, join(k, "=", v, ""));
        }
        ok = save_free(&f, path);
    }
    free(a); free(k); free(v); free(path);
    return ok;
}
