/* Stand-in for the one Windows kernel32 call the program makes on Mono: GetPrivateProfileStringA.
 * Built as libkernel32.so beside VALRIRO.exe, where Mono finds it for Declare ... Lib "kernel32".
 * Reads an INI file as Windows documents: section and key matched without regard to case, the
 * default when absent, at most nSize-1 bytes copied and terminated, the count returned; a NULL key
 * gives the section's key names, each ended by a NUL. Paths arrive with "\" and are read as "/". */
#include <ctype.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = '\0';
    return s;
}

static unsigned int put(char *out, unsigned int size, unsigned int at, const char *s)
{
    /* Appends s and its NUL; returns the new length, or size when it no longer fits. */
    size_t n = strlen(s);
    if (at + n + 1 > size) return size;
    memcpy(out + at, s, n + 1);
    return at + (unsigned int)n + 1;
}

unsigned int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                                      char *out, unsigned int size, const char *file)
{
    char path[4096], line[4096], *p, *eq, *name;
    const char *found = NULL;
    char value[4096];
    unsigned int len = 0;
    int in = 0;
    FILE *f;

    if (out == NULL || size == 0) return 0;
    out[0] = '\0';
    snprintf(path, sizeof path, "%s", file ? file : "");
    for (p = path; *p; p++) if (*p == '\\') *p = '/';

    f = fopen(path, "r");
    if (f != NULL) {
        while (fgets(line, sizeof line, f) != NULL) {
            p = trim(line);
            if (*p == '[') {
                char *end = strchr(p, ']');
                if (end) *end = '\0';
                in = section != NULL && strcasecmp(trim(p + 1), section) == 0;
                continue;
            }
            if (!in || *p == ';' || (eq = strchr(p, '=')) == NULL) continue;
            *eq = '\0';
            name = trim(p);
            if (key == NULL) {
                len = put(out, size, len, name);
                if (len == size) break;
            } else if (strcasecmp(name, key) == 0) {
                snprintf(value, sizeof value, "%s", trim(eq + 1));
                found = value;
                break;
            }
        }
        fclose(f);
    }

    if (key == NULL) {
        if (len == size) {
            /* Too small: the list is cut and ends with two NULs. */
            if (size >= 2) { out[size - 2] = '\0'; out[size - 1] = '\0'; return size - 2; }
            out[0] = '\0';
            return 0;
        }
        if (len < size) out[len] = '\0';
        return len;
    }

    if (found == NULL) found = def ? def : "";
    len = (unsigned int)strlen(found);
    if (len > size - 1) len = size - 1;
    memcpy(out, found, len);
    out[len] = '\0';
    return len;
}
