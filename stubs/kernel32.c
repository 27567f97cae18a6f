/* Stand-in for KERNEL32.DLL on this host: GetPrivateProfileStringA and
 * WritePrivateProfileStringA, a real INI reader and writer ([section] and
 * key=value lines, names compared without case). Paths may come with '\'. */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define LINE_MAX_LEN 4096

static void unix_path(const char *src, char *dst, size_t size)
{
    size_t i;
    for (i = 0; src[i] && i + 1 < size; i++)
        dst[i] = src[i] == '\\' ? '/' : src[i];
    dst[i] = '\0';
}

static char *trim(char *s)
{
    char *end;
    while (isspace((unsigned char)*s)) s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1])) *--end = '\0';
    return s;
}

/* Section name of a "[name]" line, or NULL. */
static char *section_of(char *line)
{
    char *s = trim(line), *close;
    if (*s != '[' || !(close = strchr(s, ']'))) return NULL;
    *close = '\0';
    return trim(s + 1);
}

/* Splits a "key=value" line; NULL when the line holds no '='. */
static char *key_of(char *line, char **value)
{
    char *eq = strchr(line, '=');
    if (!eq) return NULL;
    *eq = '\0';
    *value = trim(eq + 1);
    return trim(line);
}

int GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                             char *buf, int size, const char *file)
{
    char path[LINE_MAX_LEN], line[LINE_MAX_LEN], *name, *value;
    const char *found = def ? def : "";
    int in_section = 0, len;
    FILE *fp;

    if (!buf || size <= 0) return 0;
    unix_path(file, path, sizeof path);
    if ((fp = fopen(path, "r")) != NULL) {
        while (fgets(line, sizeof line, fp)) {
            if ((name = section_of(line)) != NULL) {
                in_section = strcasecmp(name, app) == 0;
            } else if (in_section && (name = key_of(line, &value)) != NULL
                       && strcasecmp(name, key) == 0) {
                found = value;
                break;
            }
        }
        fclose(fp);
    }
    len = (int)strlen(found);
    if (len > size - 1) len = size - 1;
    memcpy(buf, found, len);
    buf[len] = '\0';
    return len;
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *str,
                               const char *file)
{
    char path[LINE_MAX_LEN], line[LINE_MAX_LEN], copy[LINE_MAX_LEN], *name, *value;
    char *out = NULL;
    size_t out_len = 0;
    int in_section = 0, section_seen = 0, written = 0;
    FILE *fp, *mem;

    unix_path(file, path, sizeof path);
    if (!(mem = open_memstream(&out, &out_len))) return 0;
    if ((fp = fopen(path, "r")) != NULL) {
        while (fgets(line, sizeof line, fp)) {
            strcpy(copy, line);
            if ((name = section_of(copy)) != NULL) {
                if (in_section && !written) {
                    fprintf(mem, "%s=%s\n", key, str);
                    written = 1;
                }
                in_section = strcasecmp(name, app) == 0;
                section_seen |= in_section;
            } else if (in_section && (name = key_of(copy, &value)) != NULL
                       && strcasecmp(name, key) == 0) {
                if (!written) fprintf(mem, "%s=%s\n", key, str);
                written = 1;
                continue;
            }
            fputs(line, mem);
            if (line[strlen(line) - 1] != '\n') fputc('\n', mem);
        }
        fclose(fp);
    }
    if (!written) {
        if (!section_seen) fprintf(mem, "[%s]\n", app);
        fprintf(mem, "%s=%s\n", key, str);
    }
    fclose(mem);
    if (!(fp = fopen(path, "w"))) { free(out); return 0; }
    fwrite(out, 1, out_len, fp);
    fclose(fp);
    free(out);
    return 1;
}
