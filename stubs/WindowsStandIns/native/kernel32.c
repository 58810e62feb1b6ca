/* STAND-IN for Windows' kernel32.dll: the updater's GetSystemDirectoryA (Windows' system folder,
 * the one that holds kernel32: here the folder of this stand-in), and the two INI-file calls
 * Dalneza declares, GetPrivateProfileStringA and WritePrivateProfileStringA, doing the same work on
 * a text file: sections and keys match without regard to case, the default comes back when the
 * section or key is absent, the caller's buffer size is honoured, and writing makes the file and
 * the section when they are missing. Paths arrive with Windows' '\' separators and are turned
 * into '/'. */
#define _GNU_SOURCE
#include <ctype.h>
#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static char *unix_path(const char *path)
{
    char *p = strdup(path);
    for (char *c = p; *c; c++)
        if (*c == '\\') *c = '/';
    return p;
}

static char *trim(char *s)
{
    while (isspace((unsigned char)*s)) s++;
    char *end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1])) *--end = '\0';
    return s;
}

/* Reads the whole file; NULL when it can't be opened. */
static char *read_all(const char *path)
{
    FILE *f = fopen(path, "rb");
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    long n = ftell(f);
    fseek(f, 0, SEEK_SET);
    char *text = malloc(n + 1);
    n = (long)fread(text, 1, n, f);
    text[n] = '\0';
    fclose(f);
    return text;
}

/* Is this line "[section]"? Then *name points at the trimmed name (the line is changed). */
static int is_section(char *line, char **name)
{
    char *s = trim(line);
    if (*s != '[') return 0;
    char *close = strchr(s, ']');
    if (!close) return 0;
    *close = '\0';
    *name = trim(s + 1);
    return 1;
}

/* Is this line "key=value" for the given key? Then *value points at the trimmed value. */
static int is_key(char *line, const char *key, char **value)
{
    char *eq = strchr(line, '=');
    if (!eq) return 0;
    *eq = '\0';
    int same = strcasecmp(trim(line), key) == 0;
    *eq = '=';
    if (same) *value = trim(eq + 1);
    return same;
}

unsigned int GetPrivateProfileStringA(const char *section, const char *key, const char *deflt,
                                      char *buffer, unsigned int size, const char *file)
{
    if (!buffer || size == 0) return 0;
    const char *found = deflt ? deflt : "";
    char *path = unix_path(file), *text = read_all(path);
    free(path);
    int in_section = 0;
    if (text && section && key) {
        for (char *line = strtok(text, "\r\n"); line; line = strtok(NULL, "\r\n")) {
            char *name, *value, copy[strlen(line) + 1];
            strcpy(copy, line);
            if (is_section(copy, &name)) {
                in_section = strcasecmp(name, section) == 0;
            } else if (in_section && is_key(line, key, &value)) {
                found = value;
                break;
            }
        }
    }
    size_t n = strlen(found);
    if (n > size - 1) n = size - 1;
    memcpy(buffer, found, n);
    buffer[n] = '\0';
    free(text);
    return (unsigned int)n;
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file)
{
    if (!section || !key || !value) return 0;
    char *path = unix_path(file), *text = read_all(path);
    if (!text) text = strdup("");
    FILE *out = fopen(path, "wb");
    free(path);
    if (!out) { free(text); return 0; }

    int in_section = 0, written = 0;
    char *line = text;
    while (*line) {
        size_t len = strcspn(line, "\n");
        char *next = line + len + (line[len] == '\n');
        char copy[len + 1], *name, *old;
        memcpy(copy, line, len);
        copy[len] = '\0';
        if (copy[0] && copy[len - 1] == '\r') copy[len - 1] = '\0';
        char probe[len + 1];
        strcpy(probe, copy);
        if (is_section(probe, &name)) {
            if (in_section && !written) { fprintf(out, "%s=%s\r\n", key, value); written = 1; }
            in_section = !written && strcasecmp(name, section) == 0;
        } else if (in_section && !written && is_key(copy, key, &old)) {
            fprintf(out, "%s=%s\r\n", key, value);
            written = 1;
            line = next;
            continue;
        }
        fwrite(line, 1, next - line, out);
        if (next == line + len && len) fputs("\r\n", out);
        line = next;
    }
    if (!written) {
        if (!in_section) fprintf(out, "[%s]\r\n", section);
        fprintf(out, "%s=%s\r\n", key, value);
    }
    fclose(out);
    free(text);
    return 1;
}

unsigned int GetSystemDirectoryA(char *buffer, long long size)
{
    Dl_info info;
    if (!dladdr((void *)GetSystemDirectoryA, &info) || !info.dli_fname) return 0;
    char *folder = strdup(info.dli_fname), *slash = strrchr(folder, '/');
    if (slash) *slash = '\0';
    size_t n = strlen(folder);
    if (n < (size_t)size) strcpy(buffer, folder);
    free(folder);
    return (unsigned int)n;
}
