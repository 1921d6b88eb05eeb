/*
 * Stand-in for the two KERNEL32.DLL profile functions that clsIniUtil declares
 * (GetPrivateProfileStringA, WritePrivateProfileStringA). Mono has no KERNEL32.DLL;
 * zengin.exe.config maps it to this library with <dllmap>.
 * It reads and writes a plain ini file: [SECTION] lines and KEY=VALUE lines. Section and
 * key names match without regard to case. "\" in a path is read as "/".
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

#define MAX_LINES 4096
#define MAX_LINE 1024

typedef struct {
    int count;
    char *lines[MAX_LINES];
} IniFile;

static void toUnixPath(const char *src, char *dst, size_t size)
{
    size_t i;
    for (i = 0; src[i] != '\0' && i < size - 1; i++) {
        dst[i] = (src[i] == '\\') ? '/' : src[i];
    }
    dst[i] = '\0';
}

static void trim(char *s)
{
    size_t len = strlen(s);
    size_t start = 0;
    while (len > 0 && isspace((unsigned char)s[len - 1])) {
        s[--len] = '\0';
    }
    while (isspace((unsigned char)s[start])) {
        start++;
    }
    memmove(s, s + start, len - start + 1);
}

static void readIni(const char *fileName, IniFile *ini)
{
    char path[4096];
    char buf[MAX_LINE];
    FILE *fp;

    ini->count = 0;
    toUnixPath(fileName, path, sizeof(path));
    fp = fopen(path, "r");
    if (fp == NULL) {
        return;
    }
    while (ini->count < MAX_LINES && fgets(buf, sizeof(buf), fp) != NULL) {
        buf[strcspn(buf, "\r\n")] = '\0';
        ini->lines[ini->count++] = strdup(buf);
    }
    fclose(fp);
}

static int writeIni(const char *fileName, IniFile *ini)
{
    char path[4096];
    FILE *fp;
    int i;

    toUnixPath(fileName, path, sizeof(path));
    fp = fopen(path, "w");
    if (fp == NULL) {
        return 0;
    }
    for (i = 0; i < ini->count; i++) {
        fprintf(fp, "%s\r\n", ini->lines[i]);
    }
    fclose(fp);
    return 1;
}

static void freeIni(IniFile *ini)
{
    int i;
    for (i = 0; i < ini->count; i++) {
        free(ini->lines[i]);
    }
    ini->count = 0;
}

/* Returns 1 when the line is "[name]". */
static int isSection(const char *line, const char *name)
{
    char tmp[MAX_LINE];
    size_t len;

    strncpy(tmp, line, sizeof(tmp) - 1);
    tmp[sizeof(tmp) - 1] = '\0';
    trim(tmp);
    len = strlen(tmp);
    if (len < 2 || tmp[0] != '[' || tmp[len - 1] != ']') {
        return 0;
    }
    if (name == NULL) {
        return 1;
    }
    tmp[len - 1] = '\0';
    trim(tmp + 1);
    return strcasecmp(tmp + 1, name) == 0;
}

/* Returns the position of the value when the line is "key=value", else NULL. */
static const char *matchKey(const char *line, const char *key)
{
    char tmp[MAX_LINE];
    const char *eq = strchr(line, '=');
    size_t len;

    if (eq == NULL) {
        return NULL;
    }
    len = (size_t)(eq - line);
    if (len >= sizeof(tmp)) {
        return NULL;
    }
    memcpy(tmp, line, len);
    tmp[len] = '\0';
    trim(tmp);
    return strcasecmp(tmp, key) == 0 ? eq + 1 : NULL;
}

/* Finds the section header line and the line after the section's last line. */
static int findSection(IniFile *ini, const char *section, int *end)
{
    int i;
    for (i = 0; i < ini->count; i++) {
        if (isSection(ini->lines[i], section)) {
            for (*end = i + 1; *end < ini->count && !isSection(ini->lines[*end], NULL); (*end)++) {
            }
            return i;
        }
    }
    return -1;
}

static void removeLines(IniFile *ini, int from, int to)
{
    int i;
    for (i = from; i < to; i++) {
        free(ini->lines[i]);
    }
    memmove(&ini->lines[from], &ini->lines[to], sizeof(char *) * (size_t)(ini->count - to));
    ini->count -= to - from;
}

static void insertLine(IniFile *ini, int at, char *line)
{
    if (ini->count >= MAX_LINES) {
        free(line);
        return;
    }
    memmove(&ini->lines[at + 1], &ini->lines[at], sizeof(char *) * (size_t)(ini->count - at));
    ini->lines[at] = line;
    ini->count++;
}

static char *joinLine(const char *a, const char *b, const char *c)
{
    char *line = malloc(strlen(a) + strlen(b) + strlen(c) + 1);
    strcpy(line, a);
    strcat(line, b);
    strcat(line, c);
    return line;
}

unsigned int GetPrivateProfileStringA(const char *appName, const char *keyName, const char *defaultValue,
                                      char *returnedString, unsigned int size, const char *fileName)
{
    IniFile ini;
    char value[MAX_LINE];
    int start, end, i;

    strncpy(value, defaultValue == NULL ? "" : defaultValue, sizeof(value) - 1);
    value[sizeof(value) - 1] = '\0';
    readIni(fileName, &ini);
    start = (appName == NULL || keyName == NULL) ? -1 : findSection(&ini, appName, &end);
    for (i = start + 1; start >= 0 && i < end; i++) {
        const char *found = matchKey(ini.lines[i], keyName);
        if (found != NULL) {
            strncpy(value, found, sizeof(value) - 1);
            trim(value);
            break;
        }
    }
    freeIni(&ini);
    if (size == 0) {
        return 0;
    }
    strncpy(returnedString, value, size - 1);
    returnedString[size - 1] = '\0';
    return (unsigned int)strlen(returnedString);
}

int WritePrivateProfileStringA(const char *appName, const char *keyName, const char *value, const char *fileName)
{
    IniFile ini;
    int start, end, i, result;

    if (appName == NULL) {
        return 0;
    }
    readIni(fileName, &ini);
    start = findSection(&ini, appName, &end);
    if (keyName == NULL) {
        /* A NULL key deletes the whole section. */
        if (start >= 0) {
            removeLines(&ini, start, end);
        }
    } else {
        if (start < 0) {
            start = ini.count;
            insertLine(&ini, start, joinLine("[", appName, "]"));
            end = ini.count;
        }
        for (i = start + 1; i < end && matchKey(ini.lines[i], keyName) == NULL; i++) {
        }
        if (i < end) {
            removeLines(&ini, i, i + 1);
            end--;
        } else {
            /* A new key goes after the section's last non-blank line. */
            for (i = end; i > start + 1 && ini.lines[i - 1][0] == '\0'; i--) {
            }
        }
        /* A NULL value deletes the key. */
        if (value != NULL) {
            insertLine(&ini, i, joinLine(keyName, "=", value));
        }
    }
    result = writeIni(fileName, &ini);
    freeIni(&ini);
    return result;
}
