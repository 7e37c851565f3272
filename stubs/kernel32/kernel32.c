/* Stand-in for the two INI functions of Windows' kernel32, which is not to be had here.
   Mono loads this library as "kernel32" (libkernel32.so beside the programs). It reads and
   writes real INI files as Windows does: sections and keys without regard to case, the default
   on a miss, the value cut to the buffer size, '\' taken as a path separator, and the file
   created on the first write. Strings are the UTF-8 that Mono marshals. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <ctype.h>

/* Compares names without regard to ASCII case, as Windows does; the C library's own
   comparison would follow the Turkish locale. */
static int same_name(const char *a, const char *b)
{
    for (;; a++, b++) {
        int x = *a >= 'A' && *a <= 'Z' ? *a + 32 : *a, y = *b >= 'A' && *b <= 'Z' ? *b + 32 : *b;
        if (x != y)
            return 0;
        if (!x)
            return 1;
    }
}

static char *unix_path(const char *path)
{
    char *p = strdup(path), *c;
    for (c = p; *c; c++)
        if (*c == '\\')
            *c = '/';
    return p;
}

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s))
        s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1]))
        *--e = 0;
    return s;
}

/* VB passes a Declare's ByVal strings as VBByRefStr: Mono copies each buffer back into a string
   of as many UTF-8 bytes as the string had characters, which cuts a Turkish letter in two and
   throws. Past the call the buffers are not read again, so their first bytes are made whole. */
static void whole_for_copy_back(const char *text)
{
    char *s = (char *)text;
    size_t chars = 0, pos = 0, len, i;
    if (!s)
        return;
    for (i = 0; s[i]; i++)
        if (((unsigned char)s[i] & 0xC0) != 0x80)
            chars++;
    while (pos < chars) {
        unsigned char c = (unsigned char)s[pos];
        len = c < 0x80 ? 1 : c < 0xE0 ? 2 : c < 0xF0 ? 3 : 4;
        if (pos + len > chars) {
            for (i = pos; i < chars; i++)
                s[i] = '?';
            break;
        }
        pos += len;
    }
}

/* Reads the whole file; NULL when it does not exist. */
static char *read_all(const char *path)
{
    FILE *f = fopen(path, "rb");
    char *text;
    long n;
    if (!f)
        return NULL;
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    rewind(f);
    text = malloc(n + 1);
    n = (long)fread(text, 1, n, f);
    text[n] = 0;
    fclose(f);
    return text;
}

/* A line "[name]" opens section name; returns 1 when line is such a header. */
static int section_of(char *line, char **name)
{
    char *s = trim(line), *e;
    if (*s != '[' || !(e = strchr(s, ']')))
        return 0;
    *e = 0;
    *name = trim(s + 1);
    return 1;
}

int GetPrivateProfileString(const char *app, const char *key, const char *def, char *buf, int size, const char *file)
{
    char *path = unix_path(file), *text = read_all(path), *line, *next, *name, *eq;
    const char *found = def ? def : "";
    int in_section = 0, n;
    for (line = text; line && *line; line = next) {
        next = line + strcspn(line, "\n");
        if (*next)
            *next++ = 0;
        if (section_of(line, &name))
            in_section = same_name(name, app);
        else if (in_section && (eq = strchr(line, '=')) != NULL) {
            *eq = 0;
            if (same_name(trim(line), key)) {
                found = trim(eq + 1);
                break;
            }
        }
    }
    n = 0;
    if (size > 0) {
        n = (int)strlen(found);
        if (n > size - 1)
            n = size - 1;
        memcpy(buf, found, n);
        buf[n] = 0;
    }
    free(text);
    free(path);
    whole_for_copy_back(app);
    whole_for_copy_back(key);
    whole_for_copy_back(def);
    whole_for_copy_back(file);
    return n;
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *value, const char *file)
{
    char *path = unix_path(file), *text = read_all(path), *line, *next, *name, *eq, *copy;
    FILE *f;
    int in_section = 0, done = 0;
    f = fopen(path, "wb");
    free(path);
    if (!f) {
        free(text);
        return 0;
    }
    for (line = text; line && *line; line = next) {
        next = line + strcspn(line, "\n");
        if (*next)
            *next++ = 0;
        copy = strdup(line);
        if (section_of(copy, &name)) {
            if (in_section && !done) {
                fprintf(f, "%s=%s\r\n", key, value);
                done = 1;
            }
            in_section = same_name(name, app);
        } else if (in_section && !done && (eq = strchr(copy, '=')) != NULL) {
            *eq = 0;
            if (same_name(trim(copy), key)) {
                fprintf(f, "%s=%s\r\n", key, value);
                done = 1;
                free(copy);
                continue;
            }
        }
        free(copy);
        fprintf(f, "%s\n", line);
    }
    if (!done) {
        if (!in_section)
            fprintf(f, "[%s]\r\n", app);
        fprintf(f, "%s=%s\r\n", key, value);
    }
    free(text);
    fclose(f);
    whole_for_copy_back(app);
    whole_for_copy_back(key);
    whole_for_copy_back(value);
    whole_for_copy_back(file);
    return 1;
}
