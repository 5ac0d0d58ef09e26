/* Stand-in for the two INI functions of Windows' kernel32.dll that FennoVikCLS.IniConfig
 * declares (GetPrivateProfileStringA, WritePrivateProfileStringA). Mono reaches this library
 * through the dllmap in FennoVik.dll.config. It reads and writes real INI files:
 * [section] lines, key=value lines, names compared without case, '\' taken as '/' in paths. */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static char *path_of(const char *file)
{
    char *p = strdup(file), *c;
    for (c = p; *c; c++)
        if (*c == '\\') *c = '/';
    return p;
}

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

/* Whole file as lines; returns the count, or 0 when the file is missing. */
static int read_lines(const char *file, char ***lines)
{
    char *path = path_of(file), buf[4096];
    FILE *f = fopen(path, "r");
    int n = 0, cap = 0;
    *lines = NULL;
    free(path);
    if (!f) return 0;
    while (fgets(buf, sizeof buf, f)) {
        buf[strcspn(buf, "\r\n")] = 0;
        /* Files written in the machine's default encoding (UTF-8 under Mono) may start with a BOM. */
        if (n == 0 && (unsigned char)buf[0] == 0xEF && (unsigned char)buf[1] == 0xBB && (unsigned char)buf[2] == 0xBF)
            memmove(buf, buf + 3, strlen(buf + 3) + 1);
        if (n == cap) *lines = realloc(*lines, (cap = cap * 2 + 16) * sizeof(char *));
        (*lines)[n++] = strdup(buf);
    }
    fclose(f);
    return n;
}

static int is_section(const char *line, const char *name)
{
    char tmp[4096], *t, *e;
    strncpy(tmp, line, sizeof tmp - 1);
    tmp[sizeof tmp - 1] = 0;
    t = trim(tmp);
    if (*t != '[' || !(e = strchr(t, ']'))) return 0;
    *e = 0;
    return name == NULL || strcasecmp(trim(t + 1), name) == 0;
}

/* Index of the line that holds key in the section that starts after line sec, or -1. */
static int find_key(char **lines, int n, int sec, const char *key, char **value)
{
    char tmp[4096], *eq;
    int i;
    for (i = sec + 1; i < n && !is_section(lines[i], NULL); i++) {
        strncpy(tmp, lines[i], sizeof tmp - 1);
        tmp[sizeof tmp - 1] = 0;
        if (!(eq = strchr(tmp, '='))) continue;
        *eq = 0;
        if (strcasecmp(trim(tmp), key) == 0) {
            if (value) *value = strdup(trim(strchr(lines[i], '=') + 1));
            return i;
        }
    }
    return -1;
}

static int find_section(char **lines, int n, const char *app)
{
    int i;
    for (i = 0; i < n; i++)
        if (is_section(lines[i], app)) return i;
    return -1;
}

static void free_lines(char **lines, int n)
{
    while (n > 0) free(lines[--n]);
    free(lines);
}

int GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                             char *ret, int size, const char *file)
{
    char **lines, *value = NULL, *v;
    int n = read_lines(file, &lines), sec, len;
    if (size <= 0) { free_lines(lines, n); return 0; }
    sec = app ? find_section(lines, n, app) : -1;
    if (sec >= 0 && key) find_key(lines, n, sec, key, &value);
    free_lines(lines, n);
    if (!value) value = strdup(def ? def : "");
    v = trim(value);
    len = (int)strlen(v);
    if (len >= 2 && (v[0] == '"' || v[0] == '\'') && v[len - 1] == v[0]) {
        v[len - 1] = 0;
        v++;
        len -= 2;
    }
    if (len > size - 1) len = size - 1;
    memcpy(ret, v, len);
    ret[len] = 0;
    free(value);
    return len;
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *val, const char *file)
{
    char **lines, *path;
    int n, sec, at, i, end;
    FILE *f;
    if (!app) return 1; /* flush request: every write below already reaches the disk */
    n = read_lines(file, &lines);
    sec = find_section(lines, n, app);
    lines = realloc(lines, (n + 2) * sizeof(char *));
    if (sec < 0) {
        if (!key) { free_lines(lines, n); return 1; }
        sec = n;
        lines[n] = malloc(strlen(app) + 3);
        sprintf(lines[n++], "[%s]", app);
    }
    for (end = sec + 1; end < n && !is_section(lines[end], NULL); end++) ;
    if (!key) { /* drop the whole section */
        for (i = sec; i < end; i++) free(lines[i]);
        memmove(lines + sec, lines + end, (n - end) * sizeof(char *));
        n -= end - sec;
    } else {
        at = find_key(lines, n, sec, key, NULL);
        if (at >= 0) {
            free(lines[at]);
            if (val) {
                lines[at] = malloc(strlen(key) + strlen(val) + 2);
                sprintf(lines[at], "%s=%s", key, val);
            } else {
                memmove(lines + at, lines + at + 1, (n - at - 1) * sizeof(char *));
                n--;
            }
        } else if (val) {
            while (end > sec + 1 && trim(lines[end - 1])[0] == 0) end--;
            memmove(lines + end + 1, lines + end, (n - end) * sizeof(char *));
            lines[end] = malloc(strlen(key) + strlen(val) + 2);
            sprintf(lines[end], "%s=%s", key, val);
            n++;
        }
    }
    path = path_of(file);
    f = fopen(path, "w");
    free(path);
    if (!f) { free_lines(lines, n); return 0; }
    for (i = 0; i < n; i++) fprintf(f, "%s\r\n", lines[i]);
    fclose(f);
    free_lines(lines, n);
    return 1;
}
