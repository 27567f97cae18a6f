/* Stand-in for shell32.dll on this host. SHGetFileInfo with SHGFI_TYPENAME
 * names the file's type from its extension, as Windows names a type that no
 * program registered ("TXT ファイル", or "ファイル" with no extension).
 * ShellExecuteA stands in for the browser: it reports what it was asked to
 * open and answers success. */
#include <ctype.h>
#include <stdio.h>
#include <string.h>

#define SHGFI_TYPENAME 0x400

typedef struct {
    void *hIcon;
    int iIcon;
    int dwAttributes;
    char szDisplayName[260];
    char szTypeName[80];
} SHFILEINFO;

void *SHGetFileInfo(const char *path, int attributes, SHFILEINFO *info, int size, int flags)
{
    const char *name = path, *dot, *p;
    char ext[40];
    size_t i = 0;

    (void)attributes; (void)size;
    if (!path || !info || !(flags & SHGFI_TYPENAME)) return 0;
    for (p = path; *p; p++)
        if (*p == '/' || *p == '\\') name = p + 1;
    dot = strrchr(name, '.');
    if (dot)
        for (p = dot + 1; *p && i + 1 < sizeof ext; p++)
            ext[i++] = (char)toupper((unsigned char)*p);
    ext[i] = '\0';
    snprintf(info->szTypeName, sizeof info->szTypeName, "%s%sファイル", ext, i ? " " : "");
    return (void *)1;
}

int ShellExecuteA(int hwnd, const char *operation, const char *file,
                  const char *parameters, const char *directory, int show)
{
    (void)hwnd; (void)parameters; (void)directory; (void)show;
    fprintf(stderr, "ShellExecuteA: %s %s\n", operation ? operation : "open", file ? file : "");
    return 42; /* above 32: success */
}
