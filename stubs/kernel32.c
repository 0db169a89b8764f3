/* Stand-in for the KERNEL32.DLL profile calls (GetPrivateProfileStringA, WritePrivateProfileStringA)
   that the suite uses for its INI files. Keeps a real INI file: case-insensitive section and key
   names, CRLF lines, '\' in paths turned into '/'.
   Mono passes each VB "ByVal String" as an in/out buffer and rebuilds it on return from as many
   UTF-8 bytes as it had characters, so every input string is blanked with ASCII spaces once read. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <unistd.h>

/* Copies s, then overwrites its first (character count) bytes with spaces. */
char *take(char *s)
{
    if (!s) return NULL;
    char *c = strdup(s);
    int n = 0;
    for (char *p = s; *p; p++) if ((*p & 0xC0) != 0x80) n++;
    memset(s, ' ', n);
    return c;
}

char *take_path(char *s)
{
    char *c = take(s);
    for (char *p = c; p && *p; p++) if (*p == '\\') *p = '/';
    return c;
}

static char *read_all(const char *path)
{
    FILE *f = fopen(path, "rb");
    if (!f) return strdup("");
    fseek(f, 0, SEEK_END);
    long n = ftell(f);
    fseek(f, 0, SEEK_SET);
    char *b = malloc(n + 1);
    b[fread(b, 1, n, f)] = 0;
    fclose(f);
    return b;
}

static char *trim(char *s)
{
    while (*s == ' ' || *s == '\t') s++;
    char *e = s + strlen(s);
    while (e > s && (e[-1] == ' ' || e[-1] == '\t' || e[-1] == '\r' || e[-1] == '\n')) *--e = 0;
    return s;
}

/* Walks the lines of text. For the line holding key in section app, *val is its value and the
   line's start and end are returned; else *sec_end is where the section's last line ends (or NULL). */
static int find(char *text, const char *app, const char *key, char **line, char **line_end, char **sec_end, char **val)
{
    static char buf[65536];
    int in = 0;
    *sec_end = NULL;
    for (char *p = text; *p;) {
        char *e = strchr(p, '\n');
        char *next = e ? e + 1 : p + strlen(p);
        size_t len = next - p < (long)sizeof buf - 1 ? (size_t)(next - p) : sizeof buf - 1;
        memcpy(buf, p, len);
        buf[len] = 0;
        char *t = trim(buf);
        if (*t == '[') {
            char *r = strchr(t, ']');
            if (r) *r = 0;
            in = strcasecmp(trim(t + 1), app) == 0;
            if (in) *sec_end = next;
        } else if (in) {
            char *eq = strchr(t, '=');
            if (*t) *sec_end = next;
            if (eq) {
                *eq = 0;
                if (key && strcasecmp(trim(t), key) == 0) {
                    *line = p; *line_end = next; *val = trim(eq + 1);
                    return 1;
                }
            }
        }
        p = next;
    }
    return 0;
}

int GetPrivateProfileStringA(char *app_in, char *key_in, char *def_in, char *ret, int size, char *file_in)
{
    char *app = take(app_in), *key = take(key_in), *def = take(def_in), *file = take_path(file_in);
    char *text = read_all(file), *line, *line_end, *sec_end, *val;
    const char *v = def ? def : "";
    if (app && key && find(text, app, key, &line, &line_end, &sec_end, &val)) v = val;
    int n = 0;
    if (size > 0) {
        n = strlen(v);
        if (n > size - 1) {
            n = size - 1;
            while (n > 0 && (v[n] & 0xC0) == 0x80) n--; /* no cut inside a UTF-8 character */
        }
        memcpy(ret, v, n);
        ret[n] = 0;
    }
    free(app); free(key); free(def); free(file); free(text);
    return n;
}

int WritePrivateProfileStringA(char *app_in, char *key_in, char *val_in, char *file_in)
{
    char *app = take(app_in), *key = take(key_in), *val = take(val_in), *file = take_path(file_in);
    int ok = 0;
    if (app && key && val) {
        char *text = read_all(file), *line, *line_end, *sec_end, *old;
        FILE *f;
        if (find(text, app, key, &line, &line_end, &sec_end, &old)) {
            sec_end = line;
        } else {
            line_end = sec_end;
        }
        if ((f = fopen(file, "wb")) != NULL) {
            if (sec_end) {
                fwrite(text, 1, sec_end - text, f);
                if (sec_end > text && sec_end[-1] != '\n') fputs("\r\n", f);
                fprintf(f, "%s=%s\r\n%s", key, val, line_end);
            } else {
                fputs(text, f);
                if (*text && text[strlen(text) - 1] != '\n') fputs("\r\n", f);
                fprintf(f, "[%s]\r\n%s=%s\r\n", app, key, val);
            }
            fclose(f);
            ok = 1;
        }
        free(text);
    }
    free(app); free(key); free(val); free(file);
    return ok;
}

/* GetCurrentProcess: the pseudo handle -1, as on Windows. */
void *GetCurrentProcess(void)
{
    return (void *)-1;
}

/* LoadLibraryW / FreeLibrary, for the programs that check an archive DLL's presence: the answer is
   whether its stand-in stands beside this library. */
void *LoadLibraryW(const unsigned short *name)
{
    static const char *map[][2] = { { "unzip32.dll", "libunarc32.so" }, { "unlha32.dll", "libunarc32.so" },
                                    { "lmzip64.dll", "libunarc64.so" }, { "lmlha64.dll", "libunarc64.so" } };
    char dll[64] = "", path[4096];
    Dl_info info;
    for (int i = 0; name && name[i] && i < 63; i++) dll[i] = name[i] >= 'A' && name[i] <= 'Z' ? name[i] + 32 : (char)name[i];
    if (!dladdr((void *)LoadLibraryW, &info)) return 0;
    for (size_t i = 0; i < sizeof map / sizeof *map; i++) {
        if (strcmp(dll, map[i][0])) continue;
        snprintf(path, sizeof path, "%s", info.dli_fname);
        strcpy(strrchr(path, '/') ? strrchr(path, '/') + 1 : path, map[i][1]);
        return access(path, R_OK) == 0 ? (void *)1 : NULL;
    }
    return 0;
}

int FreeLibrary(void *module)
{
    return module != 0;
}
