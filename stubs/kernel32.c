/* Stand-in for Kernel32's GetPrivateProfileStringA (a Windows DLL), built as libKernel32.so beside
   the exe: reads the value of a key in a section of an .ini file (names without case, spaces
   trimmed, quotes removed), or the default, into the caller's buffer of size bytes. */
#include <ctype.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>

static char *trim(char *s)
{
    char *end;
    while (isspace((unsigned char)*s))
        s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1]))
        *--end = '\0';
    return s;
}

static int copy_out(const char *value, char *out, int size)
{
    int n = (int)strlen(value);
    if (out == NULL || size <= 0)
        return 0;
    if (n > size - 1)
        n = size - 1;
    memcpy(out, value, n);
    out[n] = '\0';
    return n;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *out, short size, const char *file)
{
    char path[4096], line[4096], *p, *eq, *value;
    int in_section = 0;
    size_t i, n;
    FILE *f;

    if (def == NULL)
        def = "";
    if (section == NULL || key == NULL || file == NULL)
        return copy_out(def, out, size);
    snprintf(path, sizeof path, "%s", file);
    for (i = 0; path[i]; i++)
        if (path[i] == '\\')
            path[i] = '/';
    f = fopen(path, "r");
    if (f == NULL)
        return copy_out(def, out, size);
    while (fgets(line, sizeof line, f) != NULL) {
        p = trim(line);
        if (*p == '[') {
            char *close = strchr(p, ']');
            if (close != NULL)
                *close = '\0';
            in_section = strcasecmp(trim(p + 1), section) == 0;
        } else if (in_section && *p != ';' && (eq = strchr(p, '=')) != NULL) {
            *eq = '\0';
            if (strcasecmp(trim(p), key) != 0)
                continue;
            value = trim(eq + 1);
            n = strlen(value);
            if (n >= 2 && (value[0] == '"' || value[0] == '\'') && value[n - 1] == value[0]) {
                value[n - 1] = '\0';
                value++;
            }
            fclose(f);
            return copy_out(value, out, size);
        }
    }
    fclose(f);
    return copy_out(def, out, size);
}
