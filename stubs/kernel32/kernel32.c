/* Stand-in for the two Windows private-profile functions of kernel32.dll that
   src/jalroVik/Utility/IniFile.cs calls: GetPrivateProfileString and WritePrivateProfileString,
   on UTF-8 strings. Built into a shared library and loaded with LD_PRELOAD, where Mono's mapping
   of kernel32.dll finds it. Section and key names match without regard to case; lines beginning
   with ';' are comments. No static buffers, so two threads may call it at once. */
#define _GNU_SOURCE
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

/* The name of a "[section]" line, or NULL; the line is changed. */
static char *section_of(char *line)
{
    size_t n;
    line = trim(line);
    n = strlen(line);
    if (n < 2 || line[0] != '[' || line[n - 1] != ']') return NULL;
    line[n - 1] = 0;
    return trim(line + 1);
}

/* The key of a "key=value" line with its value in *value, or NULL; the line is changed. */
static char *key_of(char *line, char **value)
{
    char *eq;
    line = trim(line);
    eq = strchr(line, '=');
    if (*line == ';' || eq == NULL) return NULL;
    *eq = 0;
    *value = trim(eq + 1);
    return trim(line);
}

/* Reads the next line into *line without its '\n'; returns 0 at the end of the file. */
static int next_line(FILE *f, char **line, size_t *cap, char **copy)
{
    ssize_t n = getline(line, cap, f);
    if (n < 0) return 0;
    if (n > 0 && (*line)[n - 1] == '\n') (*line)[n - 1] = 0;
    free(*copy);
    *copy = strdup(*line);
    return 1;
}

int GetPrivateProfileString(const char *app, const char *key, const char *def,
                            char *ret, int size, const char *file)
{
    FILE *f = fopen(file, "r");
    char *line = NULL, *copy = NULL, *name, *value;
    size_t cap = 0, len;
    int n = 0, in = 0, found = 0;

    if (size < 2) return 0;
    while (f != NULL && !found && next_line(f, &line, &cap, &copy)) {
        if ((name = section_of(copy)) != NULL)
            in = strcasecmp(name, app) == 0;
        else if (in && (name = key_of(copy, &value)) != NULL) {
            if (key == NULL) {
                len = strlen(name);
                if (n + (int)len + 2 > size) break;
                memcpy(ret + n, name, len + 1);
                n += len + 1;
            } else if (strcasecmp(name, key) == 0) {
                def = value;
                found = 1;
            }
        }
    }
    if (key != NULL) {
        n = def == NULL ? 0 : strlen(def);
        if (n > size - 1) n = size - 1;
        if (n > 0) memcpy(ret, def, n);
    }
    ret[n] = 0;
    free(line);
    free(copy);
    if (f != NULL) fclose(f);
    return n;
}

/* A NULL value removes the key, a NULL key the whole section. */
int WritePrivateProfileString(const char *app, const char *key, const char *val,
                              const char *file)
{
    FILE *f = fopen(file, "r"), *out;
    char *line = NULL, *copy = NULL, *buf = NULL, *name, *value;
    size_t cap = 0, buflen = 0;
    int in = 0, seen = 0, done = val == NULL;

    out = open_memstream(&buf, &buflen);
    while (f != NULL && next_line(f, &line, &cap, &copy)) {
        if ((name = section_of(copy)) != NULL) {
            if (in && !done) fprintf(out, "%s=%s\n", key, val);
            done |= in;
            in = strcasecmp(name, app) == 0;
            seen |= in;
            if (in && key == NULL) continue;
        } else if (in && key == NULL)
            continue;
        else if (in && (name = key_of(copy, &value)) != NULL && strcasecmp(name, key) == 0) {
            if (!done) fprintf(out, "%s=%s\n", key, val);
            done = 1;
            continue;
        }
        fprintf(out, "%s\n", line);
    }
    if (!done && key != NULL) {
        if (!seen) fprintf(out, "[%s]\n", app);
        fprintf(out, "%s=%s\n", key, val);
    }
    fclose(out);
    free(line);
    free(copy);
    if (f != NULL) fclose(f);
    f = fopen(file, "w");
    done = f != NULL && fwrite(buf, 1, buflen, f) == buflen;
    if (f != NULL && fclose(f) != 0) done = 0;
    free(buf);
    return done;
}
