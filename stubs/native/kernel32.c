/* Stand-in for the Windows kernel32 INI functions that General.vb calls through Declare
 * (LireFichierINI / EcrireFichierINI): GetPrivateProfileStringA and WritePrivateProfileStringA.
 * A real INI reader and writer with Windows' rules: section and key names are compared without
 * case, the default comes back when either is missing, a write makes the file, section and key
 * as needed, and '\' in the path is read as '/'. Built into libkernel32.so beside the program
 * and mapped in its App.config. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

struct line { size_t start, end; }; /* one line of the file, without its line break */

struct ini {
    char *text;
    size_t length;
    struct line *lines;
    int count;
};

static char *unix_path(const char *path)
{
    char *copy = strdup(path), *p;
    for (p = copy; *p; p++)
        if (*p == '\\') *p = '/';
    return copy;
}

static int load(struct ini *ini, const char *path)
{
    /* No file name reads as an empty file (Windows would read win.ini). */
    char *name = path ? unix_path(path) : NULL;
    FILE *f = name ? fopen(name, "rb") : NULL;
    size_t i, start = 0;
    free(name);
    ini->text = NULL;
    ini->length = 0;
    if (f) {
        fseek(f, 0, SEEK_END);
        ini->length = ftell(f);
        fseek(f, 0, SEEK_SET);
        ini->text = malloc(ini->length + 1);
        ini->length = fread(ini->text, 1, ini->length, f);
        fclose(f);
    } else {
        ini->text = malloc(1);
    }
    ini->text[ini->length] = 0;
    ini->lines = malloc(sizeof(struct line) * (ini->length + 1));
    ini->count = 0;
    for (i = 0; i <= ini->length; i++) {
        if (i == ini->length || ini->text[i] == '\n') {
            size_t end = i;
            if (end > start && ini->text[end - 1] == '\r') end--;
            if (i < ini->length || end > start) {
                ini->lines[ini->count].start = start;
                ini->lines[ini->count].end = end;
                ini->count++;
            }
            start = i + 1;
        }
    }
    return f != NULL;
}

static void unload(struct ini *ini)
{
    free(ini->text);
    free(ini->lines);
}

/* Trims blanks from both ends of text[*start, *end). */
static void trim(const char *text, size_t *start, size_t *end)
{
    while (*start < *end && isspace((unsigned char)text[*start])) (*start)++;
    while (*end > *start && isspace((unsigned char)text[*end - 1])) (*end)--;
}

static int same_name(const char *text, size_t start, size_t end, const char *name)
{
    size_t n;
    const char *p = name;
    while (isspace((unsigned char)*p)) p++;
    n = strlen(p);
    while (n > 0 && isspace((unsigned char)p[n - 1])) n--;
    return end - start == n && strncasecmp(text + start, p, n) == 0;
}

/* Index of the line "[section]", or -1. */
static int find_section(struct ini *ini, const char *section)
{
    int i;
    for (i = 0; i < ini->count; i++) {
        size_t s = ini->lines[i].start, e = ini->lines[i].end;
        trim(ini->text, &s, &e);
        if (s < e && ini->text[s] == '[') {
            const char *close = memchr(ini->text + s, ']', e - s);
            size_t ns = s + 1, ne = close ? (size_t)(close - ini->text) : e;
            trim(ini->text, &ns, &ne);
            if (same_name(ini->text, ns, ne, section)) return i;
        }
    }
    return -1;
}

static int is_section(struct ini *ini, int i)
{
    size_t s = ini->lines[i].start, e = ini->lines[i].end;
    trim(ini->text, &s, &e);
    return s < e && ini->text[s] == '[';
}

/* Index of the line "key=value" in the section opening at line header, or -1; *value_start and
 * *value_end bound its trimmed value. */
static int find_key(struct ini *ini, int header, const char *key, size_t *value_start, size_t *value_end)
{
    int i;
    for (i = header + 1; i < ini->count && !is_section(ini, i); i++) {
        size_t s = ini->lines[i].start, e = ini->lines[i].end;
        const char *equal = memchr(ini->text + s, '=', e - s);
        size_t ke;
        if (!equal || ini->text[s] == ';') continue;
        ke = equal - ini->text;
        trim(ini->text, &s, &ke);
        if (same_name(ini->text, s, ke, key)) {
            *value_start = equal - ini->text + 1;
            *value_end = ini->lines[i].end;
            trim(ini->text, value_start, value_end);
            return i;
        }
    }
    return -1;
}

static int copy_out(const char *value, size_t length, char *buffer, int size)
{
    if (size <= 0) return 0;
    if (length > (size_t)size - 1) length = size - 1;
    memcpy(buffer, value, length);
    buffer[length] = 0;
    return (int)length;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *fallback,
                             char *buffer, int size, const char *path)
{
    struct ini ini;
    int header, found = -1;
    size_t vs = 0, ve = 0, n;
    load(&ini, path);
    header = section && key ? find_section(&ini, section) : -1;
    if (header >= 0) found = find_key(&ini, header, key, &vs, &ve);
    if (found >= 0) {
        /* A value between matching quotes comes back without them. */
        if (ve - vs >= 2 && (ini.text[vs] == '"' || ini.text[vs] == '\'') && ini.text[ve - 1] == ini.text[vs]) {
            vs++;
            ve--;
        }
        n = copy_out(ini.text + vs, ve - vs, buffer, size);
    } else {
        /* The default comes back without its trailing blanks. */
        if (!fallback) fallback = "";
        n = strlen(fallback);
        while (n > 0 && isspace((unsigned char)fallback[n - 1])) n--;
        n = copy_out(fallback, n, buffer, size);
    }
    unload(&ini);
    return (int)n;
}

/* Writes the file as text[0, cut) + insert + text[resume, length). */
static int save(struct ini *ini, const char *path, size_t cut, const char *insert, size_t resume)
{
    char *name = unix_path(path);
    FILE *f = fopen(name, "wb");
    int ok;
    free(name);
    if (!f) return 0;
    fwrite(ini->text, 1, cut, f);
    fputs(insert, f);
    fwrite(ini->text + resume, 1, ini->length - resume, f);
    ok = fclose(f) == 0;
    return ok;
}

/* Offset just after the line break that ends line i (or the end of the file). */
static size_t after_line(struct ini *ini, int i)
{
    size_t p = ini->lines[i].end;
    if (p < ini->length && ini->text[p] == '\r') p++;
    if (p < ini->length && ini->text[p] == '\n') p++;
    return p;
}

/* Sets the key of the section to the value. Returns non-zero on success. */
long WritePrivateProfileStringA(const char *section, const char *key, const char *value, const char *path)
{
    struct ini ini;
    int header, found, last, i, ok = 1;
    size_t vs, ve;
    char *insert;
    const char *nl;
    if (!section || !key || !value || !path) return 0;
    load(&ini, path);
    nl = ini.length == 0 || strstr(ini.text, "\r\n") ? "\r\n" : "\n";
    insert = malloc(strlen(section) + strlen(key) + strlen(value) + 16);
    header = find_section(&ini, section);
    if (header < 0) {
        int joined = ini.length == 0 || ini.text[ini.length - 1] == '\n';
        sprintf(insert, "%s[%s]%s%s=%s%s", joined ? "" : nl, section, nl, key, value, nl);
        ok = save(&ini, path, ini.length, insert, ini.length);
    } else if ((found = find_key(&ini, header, key, &vs, &ve)) >= 0) {
        sprintf(insert, "%s", value);
        ok = save(&ini, path, vs == ve ? ini.lines[found].end : vs, insert, ve);
    } else {
        /* The new key goes after the last line of the section that is not blank. */
        last = header;
        for (i = header + 1; i < ini.count && !is_section(&ini, i); i++) {
            size_t s = ini.lines[i].start, e = ini.lines[i].end;
            trim(ini.text, &s, &e);
            if (s < e) last = i;
        }
        if (ini.lines[last].end == ini.length || after_line(&ini, last) == ini.lines[last].end) {
            sprintf(insert, "%s%s=%s", nl, key, value);
            ok = save(&ini, path, ini.lines[last].end, insert, ini.lines[last].end);
        } else {
            sprintf(insert, "%s=%s%s", key, value, nl);
            ok = save(&ini, path, after_line(&ini, last), insert, after_line(&ini, last));
        }
    }
    free(insert);
    unload(&ini);
    return ok;
}
