/* Stand-in for the two Windows kernel32 calls the program makes (IniClass): reading and writing
 * a key of an INI file. Built as libkernel32.so beside the exe, where Mono looks for "kernel32".
 * Sections and keys match without regard to case; "\" in the path is read as "/". */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define LINE_MAX_LEN 4096

static void unix_path(const char *in, char *out, size_t n)
{
    size_t i;
    for (i = 0; in[i] && i < n - 1; i++)
        out[i] = in[i] == '\\' ? '/' : in[i];
    out[i] = '\0';
}

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s))
        s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1]))
        *--e = '\0';
    return s;
}

/* Section name of a "[name]" line, or NULL for any other line. */
static char *section_of(char *line)
{
    char *s = trim(line), *e;
    if (*s != '[' || (e = strchr(s, ']')) == NULL)
        return NULL;
    *e = '\0';
    return trim(s + 1);
}

/* Key of a "key=value" line; *value is set to the trimmed value. */
static char *key_of(char *line, char **value)
{
    char *eq = strchr(line, '=');
    if (eq == NULL)
        return NULL;
    *eq = '\0';
    *value = trim(eq + 1);
    return trim(line);
}

unsigned int GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                                      char *ret, unsigned int size, const char *file)
{
    char path[LINE_MAX_LEN], line[LINE_MAX_LEN], *name, *value = NULL, *found = NULL;
    int in_section = 0;
    FILE *f;

    if (size == 0)
        return 0;
    unix_path(file, path, sizeof path);
    if (app && key && (f = fopen(path, "r")) != NULL) {
        while (!found && fgets(line, sizeof line, f)) {
            char copy[LINE_MAX_LEN];
            strcpy(copy, line);
            if ((name = section_of(copy)) != NULL)
                in_section = strcasecmp(name, app) == 0;
            else if (in_section && (name = key_of(line, &value)) != NULL && strcasecmp(name, key) == 0)
                found = value;
        }
        fclose(f);
    }
    if (!found)
        found = (char *)(def ? def : "");
    strncpy(ret, found, size - 1);
    ret[size - 1] = '\0';
    return (unsigned int)strlen(ret);
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *value, const char *file)
{
    char path[LINE_MAX_LEN], tmp[LINE_MAX_LEN + 4], line[LINE_MAX_LEN], *name, *v;
    int in_section = 0, seen_section = 0, done = 0;
    FILE *in, *out;

    if (!app || !key || !value)
        return 0;
    unix_path(file, path, sizeof path);
    snprintf(tmp, sizeof tmp, "%s.new", path);
    if ((out = fopen(tmp, "w")) == NULL)
        return 0;
    if ((in = fopen(path, "r")) != NULL) {
        while (fgets(line, sizeof line, in)) {
            char copy[LINE_MAX_LEN];
            strcpy(copy, line);
            if ((name = section_of(copy)) != NULL) {
                /* leaving our section without having met the key: add it at its end */
                if (in_section && !done) {
                    fprintf(out, "%s=%s\r\n", key, value);
                    done = 1;
                }
                in_section = strcasecmp(name, app) == 0;
                seen_section |= in_section;
            } else if (in_section && !done && (name = key_of(copy, &v)) != NULL && strcasecmp(name, key) == 0) {
                fprintf(out, "%s=%s\r\n", key, value);
                done = 1;
                continue;
            }
            fputs(line, out);
            if (line[0] && line[strlen(line) - 1] != '\n')
                fputs("\r\n", out);
        }
        fclose(in);
    }
    if (!done) {
        if (!seen_section)
            fprintf(out, "[%s]\r\n", app);
        fprintf(out, "%s=%s\r\n", key, value);
    }
    fclose(out);
    return rename(tmp, path) == 0;
}
