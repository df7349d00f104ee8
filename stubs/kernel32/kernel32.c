/* Stand-in for the one Windows Kernel32 function the program calls, GetPrivateProfileString, which
 * Linux lacks. Built into libKernel32.so beside Barcode.exe, where Mono's DllImport("Kernel32")
 * finds it. It reads a real INI file: [section] and key=value lines, names matched without regard
 * to case; backslashes in the path are taken as '/'. */
#include <stdio.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = '\0';
    return s;
}

int GetPrivateProfileString(const char *section, const char *key, const char *def,
                            char *buf, int size, const char *file)
{
    char path[4096], line[4096];
    const char *val = def ? def : "";
    int insec = 0, n;
    FILE *f;

    if (size <= 0) return 0;
    snprintf(path, sizeof path, "%s", file);
    for (char *p = path; *p; p++) if (*p == '\\') *p = '/';
    f = fopen(path, "r");
    while (f && fgets(line, sizeof line, f)) {
        char *l = trim(line), *eq;
        if (*l == '[') {
            char *end = strchr(l, ']');
            if (end) *end = '\0';
            insec = strcasecmp(trim(l + 1), section) == 0;
        } else if (insec && (eq = strchr(l, '=')) != NULL) {
            *eq = '\0';
            if (strcasecmp(trim(l), key) == 0) {
                val = trim(eq + 1);
                break;
            }
        }
    }
    n = (int)strlen(val);
    if (n > size - 1) n = size - 1;
    memmove(buf, val, n);
    buf[n] = '\0';
    if (f) fclose(f);
    return n;
}
