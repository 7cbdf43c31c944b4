/*
 * Stand-in for the Windows INI-file functions of kernel32 (part of libkernel32.so, which Mono
 * loads for DllImport("kernel32")): GetPrivateProfileStringW, GetPrivateProfileIntW and
 * WritePrivateProfileStringW, the wide-character versions the CharSet.Unicode declarations bind
 * to. They read and write real INI files, kept in UTF-8:
 *   [Section]        section names and key names match without regard to case
 *   key=value        blanks around key and value are dropped, as are quotes around the value
 *   ; comment
 */
#define _GNU_SOURCE
#include <ctype.h>
#include <errno.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

typedef uint16_t WCHAR;

/* UTF-16 to a new UTF-8 string; NULL for NULL. */
static char *utf8_from_wide(const WCHAR *w)
{
    size_t n = 0, i, o = 0;
    char *s;
    if (w == NULL) return NULL;
    while (w[n]) n++;
    s = malloc(n * 3 + 1);
    if (s == NULL) return NULL;
    for (i = 0; i < n; i++) {
        uint32_t c = w[i];
        if (c >= 0xD800 && c < 0xDC00 && i + 1 < n && w[i + 1] >= 0xDC00 && w[i + 1] < 0xE000) {
            c = 0x10000 + ((c - 0xD800) << 10) + (w[++i] - 0xDC00);
        }
        if (c < 0x80) {
            s[o++] = (char)c;
        } else if (c < 0x800) {
            s[o++] = (char)(0xC0 | (c >> 6));
            s[o++] = (char)(0x80 | (c & 0x3F));
        } else if (c < 0x10000) {
            s[o++] = (char)(0xE0 | (c >> 12));
            s[o++] = (char)(0x80 | ((c >> 6) & 0x3F));
            s[o++] = (char)(0x80 | (c & 0x3F));
        } else {
            s[o++] = (char)(0xF0 | (c >> 18));
            s[o++] = (char)(0x80 | ((c >> 12) & 0x3F));
            s[o++] = (char)(0x80 | ((c >> 6) & 0x3F));
            s[o++] = (char)(0x80 | (c & 0x3F));
        }
    }
    s[o] = '\0';
    return s;
}

/* UTF-8 into a UTF-16 buffer of size units; returns the units written, without the null. */
static size_t utf8_to_wide(const char *s, WCHAR *out, size_t size)
{
    const unsigned char *p = (const unsigned char *)s;
    size_t o = 0;
    if (size == 0) return 0;
    while (*p) {
        uint32_t c = *p++;
        int more = c >= 0xF0 ? 3 : c >= 0xE0 ? 2 : c >= 0xC0 ? 1 : 0;
        if (more) c &= 0x3F >> more;
        while (more-- > 0 && (*p & 0xC0) == 0x80) c = (c << 6) | (*p++ & 0x3F);
        if (c >= 0x10000) {
            if (o + 2 >= size) break;
            c -= 0x10000;
            out[o++] = (WCHAR)(0xD800 + (c >> 10));
            out[o++] = (WCHAR)(0xDC00 + (c & 0x3FF));
        } else {
            if (o + 1 >= size) break;
            out[o++] = (WCHAR)c;
        }
    }
    out[o] = 0;
    return o;
}

/* The file as lines (without their line ends); a missing file has none. */
typedef struct {
    char **lines;
    size_t count;
} ini_file;

static void ini_free(ini_file *ini)
{
    size_t i;
    for (i = 0; i < ini->count; i++) free(ini->lines[i]);
    free(ini->lines);
    ini->lines = NULL;
    ini->count = 0;
}

static int ini_insert(ini_file *ini, size_t at, char *line)
{
    char **lines = realloc(ini->lines, (ini->count + 1) * sizeof *lines);
    if (lines == NULL) return 0;
    ini->lines = lines;
    memmove(lines + at + 1, lines + at, (ini->count - at) * sizeof *lines);
    lines[at] = line;
    ini->count++;
    return 1;
}

static void ini_remove(ini_file *ini, size_t at, size_t n)
{
    size_t i;
    for (i = at; i < at + n; i++) free(ini->lines[i]);
    memmove(ini->lines + at, ini->lines + at + n, (ini->count - at - n) * sizeof *ini->lines);
    ini->count -= n;
}

/* 0 when the file exists but can't be read; a missing file reads as empty. */
static int ini_read(const char *path, ini_file *ini)
{
    FILE *f = fopen(path, "rb");
    char *data, *p;
    long size;
    ini->lines = NULL;
    ini->count = 0;
    if (f == NULL) return errno == ENOENT;
    if (fseek(f, 0, SEEK_END) != 0 || (size = ftell(f)) < 0 || fseek(f, 0, SEEK_SET) != 0 ||
        (data = malloc((size_t)size + 1)) == NULL) {
        fclose(f);
        return 0;
    }
    size = (long)fread(data, 1, (size_t)size, f);
    fclose(f);
    data[size] = '\0';
    p = data;
    if ((unsigned char)p[0] == 0xEF && (unsigned char)p[1] == 0xBB && (unsigned char)p[2] == 0xBF) p += 3;
    while (*p) {
        size_t n = strcspn(p, "\r\n");
        char *line = strndup(p, n);
        if (line == NULL || !ini_insert(ini, ini->count, line)) {
            free(line);
            free(data);
            ini_free(ini);
            return 0;
        }
        p += n;
        if (*p == '\r') p++;
        if (*p == '\n') p++;
    }
    free(data);
    return 1;
}

static int ini_write(const char *path, const ini_file *ini)
{
    size_t i;
    FILE *f = fopen(path, "wb");
    if (f == NULL) return 0;
    for (i = 0; i < ini->count; i++) fprintf(f, "%s\r\n", ini->lines[i]);
    return fclose(f) == 0;
}

/* Start and length of s without its leading and trailing blanks. */
static const char *span_trim(const char *s, size_t *len)
{
    size_t n = strlen(s);
    while (n > 0 && isspace((unsigned char)*s)) { s++; n--; }
    while (n > 0 && isspace((unsigned char)s[n - 1])) n--;
    *len = n;
    return s;
}

/* Section name when the line is a section header, else NULL. */
static char *section_name(const char *line)
{
    size_t n;
    const char *s = span_trim(line, &n);
    const char *close;
    if (n < 2 || s[0] != '[' || (close = memchr(s, ']', n)) == NULL) return NULL;
    s++;
    while (s < close && isspace((unsigned char)*s)) s++;
    while (close > s && isspace((unsigned char)close[-1])) close--;
    return strndup(s, (size_t)(close - s));
}

static int is_section(const char *line, const char *section)
{
    char *name = section_name(line);
    size_t n;
    const char *s;
    int match;
    if (name == NULL) return 0;
    s = span_trim(section, &n);
    match = strncasecmp(name, s, n) == 0 && name[n] == '\0';
    free(name);
    return match;
}

/* Where the key's line ends its key part ('=' position) when the line sets the key, else NULL. */
static const char *key_of(const char *line, const char *key)
{
    size_t n, kn;
    const char *s = span_trim(line, &n);
    const char *eq = memchr(s, '=', n);
    const char *k = span_trim(key, &kn);
    size_t len;
    if (eq == NULL || *s == ';') return NULL;
    len = (size_t)(eq - s);
    while (len > 0 && isspace((unsigned char)s[len - 1])) len--;
    return len == kn && strncasecmp(s, k, kn) == 0 ? eq : NULL;
}

/* Lines of the section: header index, and the index after its last line. 0 when absent. */
static int find_section(const ini_file *ini, const char *section, size_t *header, size_t *end)
{
    size_t i;
    for (i = 0; i < ini->count; i++) {
        if (is_section(ini->lines[i], section)) {
            char *next = NULL;
            *header = i;
            for (i++; i < ini->count; i++) {
                if ((next = section_name(ini->lines[i])) != NULL) break;
            }
            free(next);
            *end = i;
            return 1;
        }
    }
    return 0;
}

/* The key's value (new string, quotes removed) or NULL when the file does not set it. */
static char *lookup(const char *path, const char *section, const char *key)
{
    ini_file ini;
    size_t header, end, i, n;
    char *value = NULL;
    if (!ini_read(path, &ini)) return NULL;
    if (find_section(&ini, section, &header, &end)) {
        for (i = header + 1; i < end && value == NULL; i++) {
            const char *eq = key_of(ini.lines[i], key);
            if (eq != NULL) {
                const char *v = span_trim(eq + 1, &n);
                if (n >= 2 && (v[0] == '"' || v[0] == '\'') && v[n - 1] == v[0]) {
                    v++;
                    n -= 2;
                }
                value = strndup(v, n);
            }
        }
    }
    ini_free(&ini);
    return value;
}

/*
 * Copies the key's value, or the default (less trailing blanks) when the file does not set it,
 * into buffer (size characters, null included). Returns the characters copied; a value cut to
 * fit returns size - 1.
 */
uint32_t GetPrivateProfileStringW(const WCHAR *app, const WCHAR *key, const WCHAR *def,
                                  WCHAR *buffer, uint32_t size, const WCHAR *file)
{
    char *a = utf8_from_wide(app), *k = utf8_from_wide(key), *d = utf8_from_wide(def);
    char *f = utf8_from_wide(file);
    char *value = NULL;
    uint32_t copied = 0;
    if (buffer == NULL || size == 0) goto done;
    if (a != NULL && k != NULL && f != NULL) value = lookup(f, a, k);
    if (value == NULL) {
        size_t n = d != NULL ? strlen(d) : 0;
        while (n > 0 && isspace((unsigned char)d[n - 1])) n--;
        value = strndup(d != NULL ? d : "", n);
    }
    if (value != NULL) copied = (uint32_t)utf8_to_wide(value, buffer, size);
    else buffer[0] = 0;
done:
    free(value);
    free(a);
    free(k);
    free(d);
    free(f);
    return copied;
}

/*
 * The key's value as a decimal number: leading blanks and digits, up to the first other
 * character. The default when the file does not set the key; 0 for a negative value.
 */
uint32_t GetPrivateProfileIntW(const WCHAR *app, const WCHAR *key, int32_t def, const WCHAR *file)
{
    char *a = utf8_from_wide(app), *k = utf8_from_wide(key), *f = utf8_from_wide(file);
    char *value = a != NULL && k != NULL && f != NULL ? lookup(f, a, k) : NULL;
    uint32_t result = (uint32_t)def;
    if (value != NULL && *value != '\0') {
        long long n = strtoll(value, NULL, 10);
        result = n < 0 ? 0 : (uint32_t)n;
    }
    free(value);
    free(a);
    free(k);
    free(f);
    return result;
}

/*
 * Sets key=value in the section, adding the section or the key (at the section's end) when the
 * file lacks them and creating the file when missing. A NULL value deletes the key, a NULL key
 * the whole section. Returns nonzero on success, 0 with errno set on failure.
 */
int32_t WritePrivateProfileStringW(const WCHAR *app, const WCHAR *key, const WCHAR *value, const WCHAR *file)
{
    char *a = utf8_from_wide(app), *k = utf8_from_wide(key), *v = utf8_from_wide(value);
    char *f = utf8_from_wide(file);
    ini_file ini = { NULL, 0 };
    size_t header, end, i;
    int ok = 0, changed = 0;
    if (a == NULL || f == NULL) {
        errno = EINVAL;
        goto done;
    }
    if (!ini_read(f, &ini)) goto done;
    if (!find_section(&ini, a, &header, &end)) {
        if (k == NULL || v == NULL) {
            ok = 1; /* nothing to delete */
            goto done;
        }
        header = ini.count;
        if (!ini_insert(&ini, header, NULL)) goto done;
        if (asprintf(&ini.lines[header], "[%s]", a) < 0) { ini.lines[header] = NULL; goto done; }
        end = header + 1;
    }
    if (k == NULL) {
        ini_remove(&ini, header, end - header);
        changed = 1;
    } else {
        size_t last = header + 1;
        for (i = header + 1; i < end; i++) {
            size_t n;
            span_trim(ini.lines[i], &n);
            if (n > 0) last = i + 1;
            if (key_of(ini.lines[i], k) != NULL) break;
        }
        if (i < end) {
            if (v == NULL) {
                ini_remove(&ini, i, 1);
            } else {
                char *line;
                if (asprintf(&line, "%s=%s", k, v) < 0) goto done;
                free(ini.lines[i]);
                ini.lines[i] = line;
            }
            changed = 1;
        } else if (v != NULL) {
            char *line;
            if (asprintf(&line, "%s=%s", k, v) < 0) goto done;
            if (!ini_insert(&ini, last, line)) { free(line); goto done; }
            changed = 1;
        }
    }
    ok = !changed || ini_write(f, &ini);
done:
    ini_free(&ini);
    free(a);
    free(k);
    free(v);
    free(f);
    return ok;
}
