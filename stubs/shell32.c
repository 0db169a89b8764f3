/* Stand-in for shell32.dll FindExecutable: the program that the desktop associates with the
   file's type, found with xdg-mime (xdg-utils) and the Exec line of its .desktop file.
   Returns 33 with the program's path in result, or 31 (SE_ERR_NOASSOC). */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>



static int run(const char *cmd, const char *arg, char *out, int size)
{
    char line[4096];
    snprintf(line, sizeof line, "%s '%s' 2>/dev/null", cmd, arg);
    FILE *p = popen(line, "r");
    if (!p) return 0;
    int ok = fgets(out, size, p) != NULL;
    pclose(p);
    out[strcspn(out, "\r\n")] = 0;
    return ok && *out;
}

int FindExecutable(char *file, char *directory, char *result)
{
    char mime[256], desktop[256], path[1024], line[1024];
    const char *dirs[] = { "%s/.local/share/applications/%s", "/usr/local/share/applications/%s%s", "/usr/share/applications/%s%s" };
    (void)directory;
    for (char *p = file; *p; p++) if (*p == '\\') *p = '/';
    if (!run("xdg-mime query filetype", file, mime, sizeof mime) || !run("xdg-mime query default", mime, desktop, sizeof desktop))
        return 31;
    for (int i = 0; i < 3; i++) {
        snprintf(path, sizeof path, dirs[i], i == 0 ? getenv("HOME") : "", desktop);
        FILE *f = fopen(path, "r");
        if (!f) continue;
        while (fgets(line, sizeof line, f)) {
            if (strncmp(line, "Exec=", 5) == 0) {
                char *exe = line + 5;
                exe[strcspn(exe, " \r\n")] = 0;
                if (*exe != '/' && run("command -v", exe, path, sizeof path)) exe = path;
                strcpy(result, exe);
                fclose(f);
                return 33;
            }
        }
        fclose(f);
    }
    return 31;
}
