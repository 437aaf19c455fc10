/*
 * Stand-in for the Windows DLL functions that 001_EMReportTool and 003_EMReport declare, for
 * Mono on Linux, where no Windows DLL exists. Each program's App.config maps Kernel32.dll,
 * USER32.DLL and rijn.dll to this library with <dllmap>.
 *
 * - Kernel32 INI functions (ANSI): GetPrivateProfileStringA, WritePrivateProfileStringA and
 *   GetPrivateProfileSectionNamesA read and write real INI files. Section and key names ignore
 *   case; a path written with "\" names the same file as with "/".
 * - USER32 GetSystemMenu and RemoveMenu: Mono draws its own title bar, so no menu item can be
 *   taken away; RemoveMenu answers 0, as the call does when nothing was removed.
 * - rijn.dll DecryptFile: the file decryption of the program's hidden resource. Nothing is
 *   decoded here: -1 when the source file is missing, else -3 (the passphrase error).
 */
#include <ctype.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

typedef struct {
    char **lines; /* each line without its line ending */
    int count;
} ini_file;

static char *unix_path(const char *path)
{
    char *p = strdup(path), *c;
    for (c = p; *c; c++)
        if (*c == '\\')
            *c = '/';
    return p;
}

/* Reads the file into lines; a missing file gives no lines and returns 0. */
static int ini_load(const char *path, ini_file *ini)
{
    char *name = unix_path(path), *data, *start, *end;
    FILE *f = fopen(name, "rb");
    long size;

    free(name);
    ini->lines = NULL;
    ini->count = 0;
    if (!f)
        return 0;
    fseek(f, 0, SEEK_END);
    size = ftell(f);
    fseek(f, 0, SEEK_SET);
    data = malloc(size + 1);
    size = (long)fread(data, 1, size, f);
    data[size] = '\0';
    fclose(f);
    for (start = data; *start;) {
        end = strchr(start, '\n');
        if (!end)
            end = start + strlen(start);
        ini->lines = realloc(ini->lines, sizeof(char *) * (ini->count + 1));
        ini->lines[ini->count] = strndup(start, end - start);
        if (end > start && end[-1] == '\r')
            ini->lines[ini->count][end - start - 1] = '\0';
        ini->count++;
        start = *end ? end + 1 : end;
    }
    free(data);
    return 1;
}

static int ini_save(const char *path, const ini_file *ini)
{
    char *name = unix_path(path);
    FILE *f = fopen(name, "wb");
    int i;

    free(name);
    if (!f)
        return 0;
    for (i = 0; i < ini->count; i++)
        fprintf(f, "%s\r\n", ini->lines[i]);
    return fclose(f) == 0;
}

static void ini_free(ini_file *ini)
{
    int i;
    for (i = 0; i < ini->count; i++)
        free(ini->lines[i]);
    free(ini->lines);
}

/* Copies s[0..len) trimmed of surrounding white space into out (size bytes, NUL-terminated). */
static void trimmed(const char *s, size_t len, char *out, size_t size)
{
    while (len && isspace((unsigned char)*s))
        s++, len--;
    while (len && isspace((unsigned char)s[len - 1]))
        len--;
    if (len >= size)
        len = size - 1;
    memcpy(out, s, len);
    out[len] = '\0';
}

/* The section name of a "[name]" line, or 0 when the line is no section header. */
static int section_name(const char *line, char *out, size_t size)
{
    const char *close;
    while (isspace((unsigned char)*line))
        line++;
    if (*line != '[' || !(close = strchr(line, ']')))
        return 0;
    trimmed(line + 1, close - line - 1, out, size);
    return 1;
}

/* The key of a "key=value" line, with a pointer to its value; 0 for other lines. */
static int key_name(const char *line, char *out, size_t size, const char **value)
{
    const char *eq = strchr(line, '=');
    char first = *line;
    while (isspace((unsigned char)first))
        first = *++line;
    if (!eq || first == ';' || first == '[')
        return 0;
    trimmed(line, eq - line, out, size);
    *value = eq + 1;
    return 1;
}

/* Index of the header line of the section, or -1; *end gets the index after its last line. */
static int find_section(const ini_file *ini, const char *section, int *end)
{
    char name[1024];
    int i, found = -1;
    for (i = 0; i < ini->count; i++) {
        if (!section_name(ini->lines[i], name, sizeof name))
            continue;
        if (found >= 0)
            break;
        if (strcasecmp(name, section) == 0)
            found = i;
    }
    *end = i;
    return found;
}

/* Index of the key's line inside the section's lines, or -1. */
static int find_key(const ini_file *ini, int from, int to, const char *key, const char **value)
{
    char name[1024];
    int i;
    for (i = from; i < to; i++)
        if (key_name(ini->lines[i], name, sizeof name, value) && strcasecmp(name, key) == 0)
            return i;
    return -1;
}

/* Appends a NUL-terminated item to a list buffer that ends with a second NUL. */
static void list_add(char *buf, int size, int *used, const char *item)
{
    int len = (int)strlen(item);
    if (*used + len + 2 > size)
        len = size - *used - 2;
    if (len < 0)
        return;
    memcpy(buf + *used, item, len);
    *used += len;
    buf[(*used)++] = '\0';
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *buf, int size, const char *path)
{
    ini_file ini;
    const char *value = NULL;
    char text[4096];
    int start, end, line;

    if (!buf || size <= 0)
        return 0;
    ini_load(path, &ini);
    start = section ? find_section(&ini, section, &end) : -1;
    line = start >= 0 ? find_key(&ini, start + 1, end, key, &value) : -1;
    if (line >= 0)
        trimmed(value, strlen(value), text, sizeof text);
    else
        trimmed(def ? def : "", def ? strlen(def) : 0, text, sizeof text);
    ini_free(&ini);
    strncpy(buf, text, size - 1);
    buf[size - 1] = '\0';
    return (int)strlen(buf);
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *path)
{
    ini_file ini;
    const char *old;
    char *entry;
    int start, end, line, ok;

    if (!section)
        return 0;
    ini_load(path, &ini);
    start = find_section(&ini, section, &end);
    line = start >= 0 ? find_key(&ini, start + 1, end, key, &old) : -1;
    if (!value) {
        /* A Nothing value deletes the key. */
        if (line < 0) {
            ini_free(&ini);
            return 1;
        }
        free(ini.lines[line]);
        memmove(ini.lines + line, ini.lines + line + 1, sizeof(char *) * (ini.count - line - 1));
        ini.count--;
    } else {
        entry = malloc(strlen(key) + strlen(value) + 2);
        sprintf(entry, "%s=%s", key, value);
        if (line >= 0) {
            free(ini.lines[line]);
            ini.lines[line] = entry;
        } else {
            if (start < 0) {
                ini.lines = realloc(ini.lines, sizeof(char *) * (ini.count + 1));
                ini.lines[ini.count] = malloc(strlen(section) + 3);
                sprintf(ini.lines[ini.count], "[%s]", section);
                end = ++ini.count;
            }
            /* After the section's last key, before any blank lines that end it. */
            while (end > start + 1 && ini.lines[end - 1][strspn(ini.lines[end - 1], " \t")] == '\0')
                end--;
            ini.lines = realloc(ini.lines, sizeof(char *) * (ini.count + 1));
            memmove(ini.lines + end + 1, ini.lines + end, sizeof(char *) * (ini.count - end));
            ini.lines[end] = entry;
            ini.count++;
        }
    }
    ok = ini_save(path, &ini);
    ini_free(&ini);
    return ok;
}

int GetPrivateProfileSectionNamesA(char *buf, int size, const char *path)
{
    ini_file ini;
    char name[1024];
    int i, used = 0;

    if (!buf || size <= 0)
        return 0;
    ini_load(path, &ini);
    for (i = 0; i < ini.count; i++)
        if (section_name(ini.lines[i], name, sizeof name))
            list_add(buf, size, &used, name);
    ini_free(&ini);
    buf[used] = '\0';
    if (size > 1 && used == 0)
        buf[1] = '\0';
    return used;
}

void *GetSystemMenu(void *hWnd, int bRevert)
{
    return hWnd;
}

int RemoveMenu(void *hMenu, int nPosition, int wFlags)
{
    return 0;
}

int64_t DecryptFile(const char *SrcPath, const char *DistPath, const char *Secret)
{
    char *name = unix_path(SrcPath);
    FILE *f = fopen(name, "rb");
    free(name);
    if (!f)
        return -1;
    fclose(f);
    return -3;
}
