/* Stand-in for kernel32's INI-file functions, GetPrivateProfileString and
 * WritePrivateProfileString, which Linux does not have. Built into libkernel32.so beside
 * Whisper.exe, where Mono finds it for the program's Declare ... Lib "kernel32".
 * Section and key names ignore case; backslashes in the path are separators. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *unix_path(const char *path)
{
    char *copy = strdup(path);
    for (char *c = copy; *c; c++)
        if (*c == '\\')
            *c = '/';
    return copy;
}

static char *read_file(const char *path)
{
    char *name = unix_path(path);
    FILE *f = fopen(name, "rb");
    free(name);
    if (!f)
        return strdup("");
    fseek(f, 0, SEEK_END);
    long size = ftell(f);
    fseek(f, 0, SEEK_SET);
    char *text = malloc(size + 1);
    size = (long)fread(text, 1, size, f);
    text[size] = '\0';
    fclose(f);
    return text;
}

/* Trims blanks at both ends of [*start, *end). */
static void trim(const char **start, const char **end)
{
    while (*start < *end && isspace((unsigned char)**start))
        (*start)++;
    while (*end > *start && isspace((unsigned char)(*end)[-1]))
        (*end)--;
}

static int same(const char *start, const char *end, const char *name)
{
    return (size_t)(end - start) == strlen(name) && strncasecmp(start, name, end - start) == 0;
}

/* Finds the key in the section. Gives where its line starts and ends, and where its value
 * starts and ends; or, when the key is missing, *line_start is NULL and *line_end is where a
 * new key belongs: after the section's last line, or NULL when the section is missing. */
static void find(const char *text, const char *section, const char *key, const char **line_start,
                 const char **line_end, const char **value_start, const char **value_end)
{
    int in_section = 0;
    *line_start = *line_end = NULL;
    for (const char *line = text; *line;) {
        const char *next = strchr(line, '\n');
        next = next ? next + 1 : line + strlen(line);
        const char *start = line, *end = next;
        trim(&start, &end);
        if (start < end && *start == '[') {
            const char *close = memchr(start, ']', end - start);
            in_section = close && same(start + 1, close, section);
            if (in_section && !*line_end)
                *line_end = next;
        } else if (in_section) {
            const char *equals = memchr(start, '=', end - start);
            if (equals) {
                const char *name_end = equals;
                trim(&start, &name_end);
                if (same(start, name_end, key)) {
                    *line_start = line;
                    *line_end = next;
                    *value_start = equals + 1;
                    *value_end = end;
                    trim(value_start, value_end);
                    return;
                }
            }
            if (start < end)
                *line_end = next;
        }
        line = next;
    }
}

int GetPrivateProfileString(const char *section, const char *key, const char *fallback,
                            char *buffer, int size, const char *path)
{
    char *text = read_file(path);
    const char *line_start, *line_end, *value_start, *value_end;
    find(text, section, key, &line_start, &line_end, &value_start, &value_end);
    if (!line_start) {
        value_start = fallback ? fallback : "";
        value_end = value_start + strlen(value_start);
    }
    int length = (int)(value_end - value_start);
    if (size <= 0) {
        free(text);
        return 0;
    }
    if (length > size - 1)
        length = size - 1;
    memcpy(buffer, value_start, length);
    buffer[length] = '\0';
    free(text);
    return length;
}

int WritePrivateProfileString(const char *section, const char *key, const char *value, const char *path)
{
    char *text = read_file(path);
    const char *line_start, *line_end, *value_start, *value_end;
    find(text, section, key, &line_start, &line_end, &value_start, &value_end);
    char *name = unix_path(path);
    FILE *f = fopen(name, "wb");
    free(name);
    if (!f) {
        free(text);
        return 0;
    }
    if (line_start) {
        /* Replaces the key's line. */
        fwrite(text, 1, line_start - text, f);
        fprintf(f, "%s=%s\r\n", key, value);
        fputs(line_end, f);
    } else if (line_end) {
        /* Adds the key at the end of its section. */
        fwrite(text, 1, line_end - text, f);
        if (line_end > text && line_end[-1] != '\n')
            fputs("\r\n", f);
        fprintf(f, "%s=%s\r\n", key, value);
        fputs(line_end, f);
    } else {
        /* Adds the section at the end of the file. */
        fputs(text, f);
        size_t length = strlen(text);
        if (length && text[length - 1] != '\n')
            fputs("\r\n", f);
        fprintf(f, "[%s]\r\n%s=%s\r\n", section, key, value);
    }
    fclose(f);
    free(text);
    return 1;
}
