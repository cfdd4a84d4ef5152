/*
 * Stand-in for the Windows kernel32.dll calls the programs make (stubs/kernel32).
 * Built by build.sh into bin/libkernel32.so; each program's .exe.config maps
 * "kernel32.dll" and "kernel32" to it with <dllmap>.
 *
 * GetPrivateProfileString / WritePrivateProfileString: INI files with the Windows rules the
 * callers rely on: section and key names match ignoring case, blanks around names and values
 * are dropped, a value in matching quotes loses them, the default comes back when the key is
 * missing, the result is cut to nSize - 1 characters and its length returned; writing creates
 * the file, the section and the key (a NULL key drops the section, a NULL value drops the key).
 * Sleep, GetWindowsDirectory (WINDIR, else "/"), LoadLibraryEx / GetProcAddress / FreeLibrary
 * (dlopen / dlsym / dlclose). Windows paths get slashes for backslashes.
 */
#define _GNU_SOURCE
#include <ctype.h>
#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <time.h>

static char *unix_path(const char *path)
{
    char *p = strdup(path ? path : "");
    for (char *c = p; *c; c++)
        if (*c == '\\') *c = '/';
    return p;
}

/* The file as lines without their line ends; *crlf tells whether it used "\r\n". */
static char **read_lines(const char *file, int *count, int *crlf)
{
    char *path = unix_path(file);
    FILE *f = fopen(path, "rb");
    free(path);
    *count = 0;
    *crlf = 1;
    if (!f) return NULL;
    char **lines = NULL;
    char *line = NULL;
    size_t cap = 0;
    ssize_t n;
    int first = 1;
    while ((n = getline(&line, &cap, f)) >= 0) {
        if (n > 0 && line[n - 1] == '\n') line[--n] = 0;
        if (first) { *crlf = n > 0 && line[n - 1] == '\r'; first = 0; }
        if (n > 0 && line[n - 1] == '\r') line[--n] = 0;
        lines = realloc(lines, sizeof(char *) * (*count + 1));
        lines[(*count)++] = strdup(line);
    }
    free(line);
    fclose(f);
    return lines;
}

static void free_lines(char **lines, int count)
{
    for (int i = 0; i < count; i++) free(lines[i]);
    free(lines);
}

/* Copies s[0..len) without surrounding blanks into a new string. */
static char *trimmed(const char *s, size_t len)
{
    while (len > 0 && isspace((unsigned char)*s)) { s++; len--; }
    while (len > 0 && isspace((unsigned char)s[len - 1])) len--;
    return strndup(s, len);
}

/* The section name if the line is a section header, else NULL. */
static char *section_of(const char *line)
{
    while (isspace((unsigned char)*line)) line++;
    if (*line != '[') return NULL;
    const char *end = strchr(line, ']');
    if (!end) return NULL;
    return trimmed(line + 1, end - line - 1);
}

/* The key name if the line is "key=value" (not a comment), else NULL. */
static char *key_of(const char *line)
{
    const char *eq = strchr(line, '=');
    const char *s = line;
    while (isspace((unsigned char)*s)) s++;
    if (!eq || *s == ';') return NULL;
    return trimmed(line, eq - line);
}

static int name_is(char *name, const char *wanted)
{
    int same = name && strcasecmp(name, wanted) == 0;
    free(name);
    return same;
}

/* Index of the section header line, or -1. */
static int find_section(char **lines, int count, const char *app)
{
    for (int i = 0; i < count; i++)
        if (name_is(section_of(lines[i]), app)) return i;
    return -1;
}

/* Index of the line after the section starting at sec. */
static int section_end(char **lines, int count, int sec)
{
    int i;
    for (i = sec + 1; i < count; i++) {
        char *s = section_of(lines[i]);
        if (s) { free(s); break; }
    }
    return i;
}

/* Index of the key's line in the section starting at sec, or -1. */
static int find_key(char **lines, int count, int sec, const char *key)
{
    int end = section_end(lines, count, sec);
    for (int i = sec + 1; i < end; i++)
        if (name_is(key_of(lines[i]), key)) return i;
    return -1;
}

int GetPrivateProfileString(const char *app, const char *key, const char *def,
                            char *buf, int size, const char *file)
{
    if (!buf || size <= 0) return 0;
    int count, crlf;
    char **lines = read_lines(file, &count, &crlf);
    char *value = NULL;
    if (app && key) {
        int sec = find_section(lines, count, app);
        int k = sec < 0 ? -1 : find_key(lines, count, sec, key);
        if (k >= 0) {
            const char *v = strchr(lines[k], '=') + 1;
            value = trimmed(v, strlen(v));
            size_t n = strlen(value);
            if (n >= 2 && (value[0] == '"' || value[0] == '\'') && value[n - 1] == value[0]) {
                memmove(value, value + 1, n - 2);
                value[n - 2] = 0;
            }
        }
    }
    if (!value) {
        /* The default loses its trailing blanks. */
        value = strdup(def ? def : "");
        size_t n = strlen(value);
        while (n > 0 && value[n - 1] == ' ') value[--n] = 0;
    }
    free_lines(lines, count);
    int n = (int)strlen(value);
    if (n > size - 1) n = size - 1;
    memcpy(buf, value, n);
    buf[n] = 0;
    free(value);
    return n;
}

int WritePrivateProfileString(const char *app, const char *key, const char *str, const char *file)
{
    if (!app) return 0;
    int count, crlf;
    char **lines = read_lines(file, &count, &crlf);
    int sec = find_section(lines, count, app);
    int end = sec < 0 ? count : section_end(lines, count, sec);
    int k = sec >= 0 && key ? find_key(lines, count, sec, key) : -1;

    char *entry = NULL;
    if (key && str && asprintf(&entry, "%s=%s", key, str) < 0) entry = NULL;

    /* New lines: insert at `at`, removing `drop_from` .. `drop_to` first. */
    int drop_from = 0, drop_to = 0, at = -1;
    char *add[2] = {NULL, NULL};
    int nadd = 0;
    if (!key) {
        if (sec >= 0) { drop_from = sec; drop_to = end; }
    } else if (!str) {
        if (k >= 0) { drop_from = k; drop_to = k + 1; }
    } else if (k >= 0) {
        free(lines[k]);
        lines[k] = entry;
        entry = NULL;
    } else if (sec >= 0) {
        /* After the section's last non-blank line. */
        at = end;
        while (at > sec + 1 && lines[at - 1][strspn(lines[at - 1], " \t")] == 0) at--;
        add[nadd++] = entry;
    } else {
        at = count;
        asprintf(&add[nadd++], "[%s]", app);
        add[nadd++] = entry;
    }

    char *path = unix_path(file);
    FILE *f = fopen(path, "wb");
    free(path);
    const char *eol = crlf ? "\r\n" : "\n";
    for (int i = 0; f && i <= count; i++) {
        if (i == at)
            for (int j = 0; j < nadd; j++) fprintf(f, "%s%s", add[j], eol);
        if (i < count && (i < drop_from || i >= drop_to)) fprintf(f, "%s%s", lines[i], eol);
    }
    int ok = f != NULL && fclose(f) == 0;
    for (int j = 0; j < nadd; j++) if (add[j] != entry) free(add[j]);
    free(entry);
    free_lines(lines, count);
    return ok;
}

void Sleep(unsigned int ms)
{
    struct timespec t = {ms / 1000, (ms % 1000) * 1000000L};
    nanosleep(&t, NULL);
}

unsigned int GetWindowsDirectory(char *buf, unsigned int size)
{
    const char *dir = getenv("WINDIR");
    if (!dir || !*dir) dir = "/";
    unsigned int n = (unsigned int)strlen(dir);
    if (!buf || n >= size) return n + 1;
    memcpy(buf, dir, n + 1);
    return n;
}

void *LoadLibraryEx(const char *name, void *reserved, unsigned int flags)
{
    (void)reserved;
    (void)flags;
    char *path = unix_path(name);
    void *h = dlopen(path, RTLD_NOW);
    free(path);
    return h;
}

void *GetProcAddress(void *module, const char *name)
{
    return module ? dlsym(module, name) : NULL;
}

int FreeLibrary(void *module)
{
    return module && dlclose(module) == 0;
}
