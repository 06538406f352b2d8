/* Stand-in for KERNEL32.DLL's GetPrivateProfileStringA and WritePrivateProfileStringA
 * (INICntrol.vb) on machines without Windows: reads and writes a plain INI file.
 * Section and key names match without case; "\" in the file's path is read as "/". */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static void unix_path(const char *in, char *out, size_t n)
{
    size_t i;
    for (i = 0; in[i] && i + 1 < n; i++) out[i] = in[i] == '\\' ? '/' : in[i];
    out[i] = 0;
}

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

/* 1 when line is "[section]" naming sec; sets *is_section when it is any section line */
static int section_is(char *line, const char *sec, int *is_section)
{
    char *t = trim(line), *e;
    *is_section = 0;
    if (*t != '[') return 0;
    e = strchr(t, ']');
    if (!e) return 0;
    *is_section = 1;
    *e = 0;
    return strcasecmp(trim(t + 1), sec) == 0;
}

int GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                             char *ret, int size, const char *file)
{
    char path[4096], line[8192], copy[8192];
    const char *found = def ? def : "";
    char value[8192];
    int in_sec = 0, is_sec;
    FILE *f;
    unix_path(file, path, sizeof path);
    f = fopen(path, "r");
    if (f) {
        while (fgets(line, sizeof line, f)) {
            int hit;
            strcpy(copy, line);
            hit = section_is(copy, app, &is_sec);
            if (is_sec) { in_sec = hit; continue; }
            if (in_sec) {
                char *eq = strchr(line, '=');
                if (!eq) continue;
                *eq = 0;
                if (strcasecmp(trim(line), key) == 0) {
                    strncpy(value, trim(eq + 1), sizeof value - 1);
                    value[sizeof value - 1] = 0;
                    found = value;
                    break;
                }
            }
        }
        fclose(f);
    }
    if (size <= 0) return 0;
    strncpy(ret, found, size - 1);
    ret[size - 1] = 0;
    return (int)strlen(ret);
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *val, const char *file)
{
    char path[4096], line[8192], copy[8192];
    char *out = NULL;
    size_t len = 0;
    int in_sec = 0, done = 0, had_sec = 0, is_sec;
    FILE *f, *m = open_memstream(&out, &len);
    unix_path(file, path, sizeof path);
    f = fopen(path, "r");
    if (f) {
        while (fgets(line, sizeof line, f)) {
            strcpy(copy, line);
            int hit = section_is(copy, app, &is_sec);
            if (is_sec) {
                if (in_sec && !done) { fprintf(m, "%s=%s\n", key, val); done = 1; }
                in_sec = hit;
                had_sec |= hit;
            } else if (in_sec && !done) {
                char *eq = strchr(copy, '=');
                if (eq) {
                    *eq = 0;
                    if (strcasecmp(trim(copy), key) == 0) { fprintf(m, "%s=%s\n", key, val); done = 1; continue; }
                }
            }
            fputs(line, m);
        }
        fclose(f);
    }
    if (!done) {
        if (!had_sec) fprintf(m, "[%s]\n", app);
        fprintf(m, "%s=%s\n", key, val);
    }
    fclose(m);
    f = fopen(path, "w");
    if (!f) { free(out); return 0; }
    fwrite(out, 1, len, f);
    fclose(f);
    free(out);
    return 1;
}
