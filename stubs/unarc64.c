/* Stand-in for the archive DLLs LMzip64.dll (Unzip) and LMlha64.dll (Unlha), over libarchive, which
   reads both ZIP and LHA. unarc32.c builds the same code for unzip32.dll (UnZip) and Unlha32.dll.
   The command line is a command (l or -c: list, e or -x: extract), options (-...), the quoted
   archive, the quoted folder and the patterns (*.NES ...). A listing writes each matching name
   followed by a space, or NO_MATCH; extracting writes the matching members into the folder, with
   the extension in the pattern's letter case (the callers look for it so on a case-sensitive file
   system). 0 means success. */
#define _GNU_SOURCE
#include <archive.h>
#include <archive_entry.h>
#include <fnmatch.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#ifndef NO_MATCH
#define NO_MATCH "not matched"
#endif

char *take_path(char *s);

static const char *pattern_of(const char *name, char **patterns, int count)
{
    const char *base = strrchr(name, '/') ? strrchr(name, '/') + 1 : name;
    for (int i = 0; i < count; i++)
        if (fnmatch(patterns[i], base, FNM_CASEFOLD) == 0) return patterns[i];
    return NULL;
}

static int run(char *command_line, unsigned char *output, int size)
{
    char *cmd = take_path(command_line), *args[64], *p = cmd;
    int n = 0, extract = -1;
    while (*p && n < 64) {
        while (*p == ' ') p++;
        if (!*p) break;
        char *start = p;
        if (*p == '"') { start = ++p; while (*p && *p != '"') p++; }
        else while (*p && *p != ' ') p++;
        if (*p) *p++ = 0;
        if (extract < 0 && (!strcmp(start, "l") || !strcmp(start, "-c"))) extract = 0;
        else if (extract < 0 && (!strcmp(start, "e") || !strcmp(start, "-x"))) extract = 1;
        else if (*start == '-') continue;
        else args[n++] = start;
    }
    if (output && size > 0) *output = 0;
    if (extract < 0 || n < 2) { free(cmd); return 1; }
    char *folder = args[1];
    size_t fl = strlen(folder);
    if (fl && folder[fl - 1] == '/') folder[--fl] = 0;

    struct archive *a = archive_read_new();
    archive_read_support_format_all(a);
    archive_read_support_filter_all(a);
    if (archive_read_open_filename(a, args[0], 65536) != ARCHIVE_OK) { archive_read_free(a); free(cmd); return 2; }
    struct archive_entry *entry;
    int found = 0, used = 0;
    while (archive_read_next_header(a, &entry) == ARCHIVE_OK) {
        const char *name = archive_entry_pathname(entry);
        const char *pattern = archive_entry_filetype(entry) == AE_IFREG ? pattern_of(name, args + 2, n - 2) : NULL;
        if (!pattern) continue;
        found++;
        if (!extract) {
            if (output && used + (int)strlen(name) + 3 < size) used += sprintf((char *)output + used, "%s \r\n", name);
            continue;
        }
        const char *base = strrchr(name, '/') ? strrchr(name, '/') + 1 : name;
        char path[4096];
        snprintf(path, sizeof path, "%s/%s", folder, base);
        const char *ext = strrchr(pattern, '.'), *dot = strrchr(path, '.');
        if (ext && dot && strcasecmp(ext, dot) == 0) strcpy(strrchr(path, '.'), ext);
        FILE *f = fopen(path, "wb");
        if (!f) { archive_read_free(a); free(cmd); return 3; }
        char buf[65536];
        la_ssize_t len;
        while ((len = archive_read_data(a, buf, sizeof buf)) > 0) fwrite(buf, 1, len, f);
        fclose(f);
    }
    archive_read_free(a);
    free(cmd);
    if (!found && output && size > (int)sizeof NO_MATCH) strcpy((char *)output, NO_MATCH);
    return 0;
}

#ifdef WIN32_NAMES
int UnZip(void *hwnd, char *cmd, unsigned char *output, int size) { (void)hwnd; return run(cmd, output, size); }
int UnlhaSetCursorMode(void) { return 0; }
#else
int Unzip(void *hwnd, char *cmd, unsigned char *output, int size) { (void)hwnd; return run(cmd, output, size); }
#endif
int Unlha(void *hwnd, char *cmd, unsigned char *output, int size) { (void)hwnd; return run(cmd, output, size); }
