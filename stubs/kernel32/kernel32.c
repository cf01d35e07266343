/*
 * Stand-in for the Windows kernel32 functions that MyGlobal.vb, measTimeLib.vb and controlINI.vb
 * declare (Windows DLLs can't be had here). Built as libkernel32.so and libKernel32.so, the names
 * Mono looks up for "kernel32" and "Kernel32".
 *
 * Profile (INI) files: sections and keys match regardless of case; "\" in a path is a folder
 * separator. Mono hands each ByVal String in as UTF-8 and copies it back reading one byte per
 * character, so every input string is left one byte per character ('?' for non-ASCII), as a
 * Windows ANSI copy-back gives.
 */
#include <ctype.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <time.h>

void Sleep(int ms)
{
    struct timespec ts = { ms / 1000, (long)(ms % 1000) * 1000000L };
    nanosleep(&ts, NULL);
}

int QueryPerformanceFrequency(int64_t *freq)
{
    *freq = 1000000000LL;
    return 1;
}

int QueryPerformanceCounter(int64_t *count)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    *count = (int64_t)ts.tv_sec * 1000000000LL + ts.tv_nsec;
    return 1;
}

/* Copies s; then leaves s one byte per UTF-16 character (see above). */
static char *take(char *s)
{
    char *copy, *in, *out;
    if (s == NULL)
        return NULL;
    copy = strdup(s);
    for (in = out = s; *in; ) {
        unsigned char c = (unsigned char)*in;
        int n = c < 0x80 ? 1 : c >= 0xF0 ? 4 : c >= 0xE0 ? 3 : 2;
        *out++ = n == 1 ? (char)c : '?';
        if (n == 4)
            *out++ = '?';
        while (n-- && *in)
            in++;
    }
    *out = '\0';
    return copy;
}

static char *unix_path(char *path)
{
    char *p;
    for (p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
    return path;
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

/* The file's lines, without line ends; NULL when it can't be read. */
static char **read_lines(const char *path, int *count)
{
    FILE *f = fopen(path, "rb");
    char **lines = NULL, buf[4096];
    *count = 0;
    if (f == NULL)
        return NULL;
    while (fgets(buf, sizeof buf, f)) {
        buf[strcspn(buf, "\r\n")] = '\0';
        lines = realloc(lines, (*count + 1) * sizeof *lines);
        lines[(*count)++] = strdup(buf);
    }
    fclose(f);
    return lines;
}

static int is_section(const char *line, const char *section)
{
    char name[4096];
    if (sscanf(line, " [%4095[^]]]", name) != 1)
        return 0;
    return section == NULL || strcasecmp(trim(name), section) == 0;
}

/* Index of the key's line in the section, or -1; *section_at gets the section's header or -1,
 * *end the line after the section's last line that is not blank. */
static int find_key(char **lines, int count, const char *section, const char *key, int *section_at, int *end)
{
    int i, found = -1;
    *section_at = -1;
    *end = count;
    for (i = 0; i < count; i++) {
        if (is_section(lines[i], section)) {
            *section_at = i;
            break;
        }
    }
    if (*section_at < 0)
        return -1;
    *end = *section_at + 1;
    for (i = *section_at + 1; i < count && !is_section(lines[i], NULL); i++) {
        char *eq = strchr(lines[i], '='), name[4096];
        if (*trim(strcpy(name, lines[i])) != '\0')
            *end = i + 1;
        if (eq != NULL && found < 0) {
            name[0] = '\0';
            strncat(name, lines[i], eq - lines[i]);
            if (key != NULL && strcasecmp(trim(name), key) == 0)
                found = i;
        }
    }
    return found;
}

static void free_lines(char **lines, int count)
{
    while (count > 0)
        free(lines[--count]);
    free(lines);
}

static const char *get_value(char **lines, int count, const char *section, const char *key)
{
    int section_at, end, at = find_key(lines, count, section, key, &section_at, &end);
    return at < 0 ? NULL : trim(strchr(lines[at], '=') + 1);
}

int GetPrivateProfileStringA(char *app, char *key, char *dflt, char *out, int size, char *file)
{
    char *section = take(app), *name = take(key), *def = take(dflt), *path = unix_path(take(file));
    int count, len;
    char **lines = read_lines(path, &count);
    const char *value = get_value(lines, count, section, name);
    if (value == NULL)
        value = def ? def : "";
    len = (int)strlen(value);
    if (len > size - 1)
        len = size - 1;
    while (len > 0 && ((unsigned char)value[len] & 0xC0) == 0x80)
        len--;
    memcpy(out, value, len);
    out[len] = '\0';
    free_lines(lines, count);
    free(section); free(name); free(def); free(path);
    return len;
}

int GetPrivateProfileIntA(char *app, char *key, int dflt, char *file)
{
    char *section = take(app), *name = take(key), *path = unix_path(take(file));
    int count, result;
    char **lines = read_lines(path, &count);
    const char *value = get_value(lines, count, section, name);
    result = value ? atoi(value) : dflt;
    free_lines(lines, count);
    free(section); free(name); free(path);
    return result;
}

/* A NULL value deletes the key, a NULL key the whole section. Nonzero on success. */
int WritePrivateProfileStringA(char *app, char *key, char *str, char *file)
{
    char *section = take(app), *name = take(key), *value = take(str), *path = unix_path(take(file));
    int count, i, section_at, end, at, ok = 0;
    char **lines = read_lines(path, &count);
    FILE *f;
    if (section == NULL)
        goto done;
    at = find_key(lines, count, section, name, &section_at, &end);
    f = fopen(path, "wb");
    if (f == NULL)
        goto done;
    for (i = 0; i < count; i++) {
        if (name == NULL && section_at >= 0 && i >= section_at && i < end)
            continue;
        if (i == at) {
            if (value != NULL)
                fprintf(f, "%s=%s\r\n", name, value);
            continue;
        }
        fprintf(f, "%s\r\n", lines[i]);
        if (i == end - 1 && section_at >= 0 && at < 0 && name != NULL && value != NULL)
            fprintf(f, "%s=%s\r\n", name, value);
    }
    if (section_at < 0 && name != NULL && value != NULL)
        fprintf(f, "[%s]\r\n%s=%s\r\n", section, name, value);
    ok = fclose(f) == 0;
done:
    free_lines(lines, count);
    free(section); free(name); free(value); free(path);
    return ok;
}
