/* Stand-in for kernel32's GetPrivateProfileStringA and WritePrivateProfileStringA off Windows,
   for the calls of Form1's Declare lines (mapped by the dllmap in src/App.config): read a key's
   value in a [section] of a profile file, or write it, adding file, section or key when missing. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

/* The path as Windows reads it: backslashes are separators. */
static char *unix_path(const char *name)
{
    char *path = strdup(name), *p;
    for (p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
    return path;
}

static char *trim(char *s)
{
    char *end = s + strlen(s);
    while (isspace((unsigned char)*s))
        s++;
    while (end > s && isspace((unsigned char)end[-1]))
        *--end = '\0';
    return s;
}

/* Reads the whole file; NULL when it cannot be read. */
static char *read_all(const char *path)
{
    FILE *f = fopen(path, "rb");
    char *text;
    long size;
    if (!f)
        return NULL;
    fseek(f, 0, SEEK_END);
    size = ftell(f);
    fseek(f, 0, SEEK_SET);
    text = calloc(size + 1, 1);
    if (fread(text, 1, size, f) != (size_t)size)
        text[0] = '\0';
    fclose(f);
    return text;
}

/* Mono copies each string argument of a Declare back when the call returns, reading as many bytes
   as the string has characters, and throws where those bytes end inside a multi-byte character.
   The four arguments Windows only reads are the callers' own ByVal copies: each is left all zero bytes. */
static void leave_empty(const char *first, const char *second, const char *third, const char *fourth)
{
    const char *arguments[] = { first, second, third, fourth };
    int i;
    for (i = 0; i < 4; i++)
        if (arguments[i])
            memset((char *)arguments[i], 0, strlen(arguments[i]));
}

/* Is this line the header of the section, the key's line in it (value set), or neither? */
enum kind { OTHER, HEADER, SECTION, KEY };

static enum kind classify(const char *raw, const char *section, const char *key, char **value)
{
    char line[4096], *s, *eq;
    snprintf(line, sizeof line, "%s", raw);
    s = trim(line);
    if (*s == '[') {
        char *close = strchr(s, ']');
        if (close)
            *close = '\0';
        return strcasecmp(trim(s + 1), section) == 0 ? SECTION : HEADER;
    }
    eq = strchr(s, '=');
    if (key && eq) {
        *eq = '\0';
        if (strcasecmp(trim(s), key) == 0) {
            if (value)
                *value = strdup(trim(eq + 1));
            return KEY;
        }
    }
    return OTHER;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *buffer, int size, const char *filename)
{
    char *path = unix_path(filename), *text = read_all(path), *line, *value = NULL;
    int in_section = 0;
    for (line = text ? strtok(text, "\r\n") : NULL; line && !value; line = strtok(NULL, "\r\n")) {
        switch (classify(line, section, key, in_section ? &value : NULL)) {
        case SECTION: in_section = 1; break;
        case HEADER: in_section = 0; break;
        default: break;
        }
    }
    snprintf(buffer, size, "%s", value ? value : (def ? def : ""));
    free(value);
    free(text);
    free(path);
    leave_empty(section, key, def, filename);
    return (int)strlen(buffer);
}

static int write_profile_string(const char *section, const char *key, const char *value,
                                const char *filename)
{
    char *path = unix_path(filename), *text = read_all(path), *line, *next;
    FILE *f;
    int in_section = 0, found_section = 0, done = 0;
    if (!text)
        text = calloc(1, 1);
    f = fopen(path, "wb");
    if (!f) {
        free(text);
        free(path);
        return 0;
    }
    for (line = text; *line; line = next) {
        enum kind kind;
        next = line + strcspn(line, "\n");
        if (*next)
            *next++ = '\0';
        kind = classify(line, section, in_section ? key : NULL, NULL);
        if (kind == HEADER && in_section && !done) {
            fprintf(f, "%s=%s\r\n", key, value);
            done = 1;
        }
        if (kind == SECTION)
            found_section = in_section = 1;
        else if (kind == HEADER)
            in_section = 0;
        if (kind == KEY && !done) {
            fprintf(f, "%s=%s\r\n", key, value);
            done = 1;
        } else {
            fprintf(f, "%s\n", line);
        }
    }
    if (!done) {
        if (!found_section)
            fprintf(f, "[%s]\r\n", section);
        fprintf(f, "%s=%s\r\n", key, value);
    }
    fclose(f);
    free(text);
    free(path);
    return 1;
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *filename)
{
    int written = write_profile_string(section, key, value, filename);
    leave_empty(section, key, value, filename);
    return written;
}
