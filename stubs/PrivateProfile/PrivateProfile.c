/*
 * Stand-in for the Windows private-profile (INI file) functions of kernel32 that 001's clsINI declares and the
 * payroll job calls (GetPrivateProfileString, WritePrivateProfileString, WritePrivateProfileSection): Mono has no
 * kernel32, so 001's ClientManagerBLL.dll.config maps "kernel32" to this library (libPrivateProfile.so) on other
 * systems. Strings come as UTF-8, as Mono passes a Declare Auto string there. A path is the Windows path the program
 * builds: backslashes are folder separators and each name is found without regard to case, as on Windows (an empty
 * Windows folder leaves "\Lanviria Payroll.ini", the file at the root). Sections and keys are matched without regard
 * to case; the file is written back with CRLF line ends.
 */
#include <ctype.h>
#include <dirent.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>

typedef struct { char **line; int count; } Ini;

/* The path with '/' for '\', each name that does not exist as written taken from its folder without regard to case. */
static char *resolve(const char *winpath)
{
    size_t n = strlen(winpath);
    char *path = malloc(n + 2), *out = calloc(n + 2, 1);
    struct stat st;
    strcpy(path, winpath);
    for (char *p = path; *p; p++) if (*p == '\\') *p = '/';
    char *rest = path;
    if (*rest == '/') { strcpy(out, "/"); rest++; }
    for (char *name = strtok(rest, "/"); name; name = strtok(NULL, "/")) {
        size_t base = strlen(out);
        strcat(out, name);
        if (stat(out, &st) != 0) {
            out[base] = 0;
            DIR *dir = opendir(base ? out : ".");
            struct dirent *e;
            while (dir && (e = readdir(dir)) != NULL)
                if (strcasecmp(e->d_name, name) == 0) { name = e->d_name; break; }
            strcat(out, name);
            if (dir) closedir(dir);
        }
        strcat(out, "/");
    }
    if (n && out[strlen(out) - 1] == '/' && strcmp(out, "/") != 0) out[strlen(out) - 1] = 0;
    free(path);
    return out;
}

static void add(Ini *ini, int at, const char *text)
{
    ini->line = realloc(ini->line, sizeof(char *) * (ini->count + 1));
    memmove(ini->line + at + 1, ini->line + at, sizeof(char *) * (ini->count - at));
    ini->line[at] = strdup(text);
    ini->count++;
}

static void drop(Ini *ini, int at)
{
    free(ini->line[at]);
    memmove(ini->line + at, ini->line + at + 1, sizeof(char *) * (ini->count - at - 1));
    ini->count--;
}

static Ini load(const char *file)
{
    Ini ini = { NULL, 0 };
    char buf[4096];
    FILE *f = fopen(file, "r");
    if (!f) return ini;
    while (fgets(buf, sizeof buf, f)) {
        buf[strcspn(buf, "\r\n")] = 0;
        add(&ini, ini.count, buf);
    }
    fclose(f);
    return ini;
}

static int save(Ini *ini, const char *file)
{
    FILE *f = fopen(file, "w");
    if (f) for (int i = 0; i < ini->count; i++) fprintf(f, "%s\r\n", ini->line[i]);
    for (int i = 0; i < ini->count; i++) free(ini->line[i]);
    free(ini->line);
    return f != NULL && fclose(f) == 0;
}

/* The text between the given bounds without the spaces around it, into out. */
static void trimmed(const char *from, const char *to, char *out)
{
    while (from < to && isspace((unsigned char)*from)) from++;
    while (to > from && isspace((unsigned char)to[-1])) to--;
    memcpy(out, from, to - from);
    out[to - from] = 0;
}

/* The line of the section's header, or -1; *end is the line after the section's last line. */
static int section(Ini *ini, const char *app, int *end)
{
    char name[4096];
    int at = -1;
    for (int i = 0; i < ini->count; i++) {
        const char *l = ini->line[i], *close = strchr(l, ']');
        while (isspace((unsigned char)*l)) l++;
        if (*l != '[' || !close) continue;
        if (at >= 0) { *end = i; return at; }
        trimmed(l + 1, close, name);
        if (strcasecmp(name, app) == 0) at = i;
    }
    *end = ini->count;
    return at;
}

/* The line of the key within the section's lines, or -1. */
static int key_line(Ini *ini, int from, int to, const char *key)
{
    char name[4096];
    for (int i = from; i < to; i++) {
        const char *eq = strchr(ini->line[i], '=');
        if (!eq) continue;
        trimmed(ini->line[i], eq, name);
        if (strcasecmp(name, key) == 0) return i;
    }
    return -1;
}

int GetPrivateProfileString(const char *app, const char *key, const char *def, char *ret, int size, const char *file)
{
    char *path = resolve(file), *value = malloc(4096);
    Ini ini = load(path);
    int end, at = section(&ini, app, &end), line = at < 0 ? -1 : key_line(&ini, at + 1, end, key);
    if (line >= 0) {
        const char *v = strchr(ini.line[line], '=') + 1;
        trimmed(v, v + strlen(v), value);
        size_t n = strlen(value);
        if (n >= 2 && (value[0] == '"' || value[0] == '\'') && value[n - 1] == value[0]) {
            memmove(value, value + 1, n - 2);
            value[n - 2] = 0;
        }
    } else {
        trimmed(def ? def : "", def ? def + strlen(def) : "", value);
    }
    int n = 0;
    if (size > 0) {
        n = (int)strlen(value) < size - 1 ? (int)strlen(value) : size - 1;
        memcpy(ret, value, n);
        ret[n] = 0;
    }
    for (int i = 0; i < ini.count; i++) free(ini.line[i]);
    free(ini.line);
    free(value);
    free(path);
    return n;
}

int WritePrivateProfileString(const char *app, const char *key, const char *str, const char *file)
{
    char *path = resolve(file), *text = malloc(strlen(key) + strlen(str) + 2);
    Ini ini = load(path);
    int end, at = section(&ini, app, &end);
    sprintf(text, "%s=%s", key, str);
    if (at < 0) {
        char *header = malloc(strlen(app) + 3);
        sprintf(header, "[%s]", app);
        add(&ini, ini.count, header);
        add(&ini, ini.count, text);
        free(header);
    } else {
        int line = key_line(&ini, at + 1, end, key);
        if (line >= 0) {
            free(ini.line[line]);
            ini.line[line] = strdup(text);
        } else {
            while (end > at + 1 && ini.line[end - 1][strspn(ini.line[end - 1], " \t")] == 0) end--;
            add(&ini, end, text);
        }
    }
    int ok = save(&ini, path);
    free(text);
    free(path);
    return ok;
}

/* The section's keys become the key=value strings of the list, which ends with an empty string. */
int WritePrivateProfileSection(const char *app, const char *list, const char *file)
{
    char *path = resolve(file);
    Ini ini = load(path);
    int end, at = section(&ini, app, &end);
    if (at < 0) {
        char *header = malloc(strlen(app) + 3);
        sprintf(header, "[%s]", app);
        add(&ini, ini.count, header);
        free(header);
        at = ini.count - 1;
        end = ini.count;
    }
    while (end > at + 1) drop(&ini, --end);
    for (const char *s = list; *s; s += strlen(s) + 1) add(&ini, end++, s);
    int ok = save(&ini, path);
    free(path);
    return ok;
}
