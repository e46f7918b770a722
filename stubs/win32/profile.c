/*
 * Stand-in for Windows functions (kernel32 INI-file calls) that the suite's programs P/Invoke.
 * Built into libwin32.so and reached through Mono's <dllmap> in each program's .exe.config.
 * GetPrivateProfileString / WritePrivateProfileString read and write INI files as Windows does for
 * the calls the programs make: sections and keys match without regard to case, values are trimmed
 * (and unquoted when read), Windows paths with backslashes are accepted, and written files use
 * CRLF line ends.
 */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define LINE_MAX_LEN 4096

/* Windows path to a path this machine opens: backslashes become slashes. */
static char *host_path(const char *path)
{
    char *p = strdup(path), *c;
    for (c = p; *c; c++)
        if (*c == '\\')
            *c = '/';
    return p;
}

/* Trims white space at both ends in place; returns the start. */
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

/* "[name]" gives name (trimmed), anything else NULL. */
static char *section_of(char *line)
{
    char *s = trim(line), *e;
    if (*s != '[' || (e = strchr(s, ']')) == NULL)
        return NULL;
    *e = '\0';
    return trim(s + 1);
}

/* Copies at most size - 1 characters and ends the string; returns the count copied. */
static unsigned int copy_out(char *dst, const char *src, unsigned int size)
{
    size_t n = strlen(src);
    if (size == 0)
        return 0;
    if (n > size - 1)
        n = size - 1;
    memcpy(dst, src, n);
    dst[n] = '\0';
    return (unsigned int)n;
}

unsigned int GetPrivateProfileString(const char *section, const char *key, const char *def,
                                     char *ret, unsigned int size, const char *file)
{
    char line[LINE_MAX_LEN], *path = host_path(file), *name, *eq, *val;
    int in_section = 0;
    size_t n;
    FILE *f = fopen(path, "r");

    free(path);
    if (f != NULL)
    {
        while (fgets(line, sizeof line, f) != NULL)
        {
            if ((name = section_of(line)) != NULL)
            {
                in_section = strcasecmp(name, section) == 0;
                continue;
            }
            if (!in_section || (eq = strchr(line, '=')) == NULL)
                continue;
            *eq = '\0';
            if (strcasecmp(trim(line), key) != 0)
                continue;
            val = trim(eq + 1);
            n = strlen(val);
            if (n >= 2 && (val[0] == '"' || val[0] == '\'') && val[n - 1] == val[0])
            {
                val[n - 1] = '\0';
                val++;
            }
            fclose(f);
            return copy_out(ret, val, size);
        }
        fclose(f);
    }
    /* Windows drops trailing blanks from the default. */
    strncpy(line, def ? def : "", sizeof line - 1);
    line[sizeof line - 1] = '\0';
    n = strlen(line);
    while (n > 0 && line[n - 1] == ' ')
        line[--n] = '\0';
    return copy_out(ret, line, size);
}

long WritePrivateProfileString(const char *section, const char *key, const char *value, const char *file)
{
    char line[LINE_MAX_LEN], copy[LINE_MAX_LEN], *path = host_path(file), *name, *eq;
    char *out = NULL;
    size_t out_len = 0;
    int in_section = 0, found_section = 0, written = 0;
    FILE *f = fopen(path, "r"), *o = open_memstream(&out, &out_len);

    /* Copies the file line by line, replacing the key's line or adding it at the section's end. */
    while (f != NULL && fgets(line, sizeof line, f) != NULL)
    {
        line[strcspn(line, "\r\n")] = '\0';
        strcpy(copy, line);
        if ((name = section_of(copy)) != NULL)
        {
            if (in_section && !written)
            {
                fprintf(o, "%s=%s\r\n", key, value);
                written = 1;
            }
            in_section = strcasecmp(name, section) == 0;
            found_section |= in_section;
        }
        else if (in_section && !written && (eq = strchr(copy, '=')) != NULL)
        {
            *eq = '\0';
            if (strcasecmp(trim(copy), key) == 0)
            {
                fprintf(o, "%s=%s\r\n", key, value);
                written = 1;
                continue;
            }
        }
        fprintf(o, "%s\r\n", line);
    }
    if (!written)
    {
        if (!found_section)
            fprintf(o, "[%s]\r\n", section);
        fprintf(o, "%s=%s\r\n", key, value);
    }
    fclose(o);
    if (f != NULL)
        fclose(f);

    f = fopen(path, "w");
    free(path);
    if (f != NULL)
    {
        fwrite(out, 1, out_len, f);
        fclose(f);
    }
    free(out);
    return f != NULL;
}

/* The ANSI names, for callers that declare them with the "A" suffix. */
unsigned int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                                      char *ret, unsigned int size, const char *file)
{
    return GetPrivateProfileString(section, key, def, ret, size, file);
}

long WritePrivateProfileStringA(const char *section, const char *key, const char *value, const char *file)
{
    return WritePrivateProfileString(section, key, value, file);
}
