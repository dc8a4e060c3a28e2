/* Stand-in for the two INI-file functions of Windows' kernel32.dll that datagrid's IniFile
 * declares (GetPrivateProfileStringA, WritePrivateProfileStringA). Built into libkernel32.so
 * beside datagrid.dll, where Mono looks for "kernel32". */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

/* Is this line the header of the named section? */
static int is_section(const char *line, const char *section)
{
    char buf[1024], *t, *end;
    strncpy(buf, line, sizeof buf - 1);
    buf[sizeof buf - 1] = 0;
    t = trim(buf);
    if (*t != '[' || !(end = strchr(t, ']'))) return 0;
    *end = 0;
    return strcasecmp(trim(t + 1), section) == 0;
}

/* If the line is "key=value" for the named key, the value; else NULL. */
static char *key_value(char *line, const char *key)
{
    char *eq = strchr(line, '='), *k;
    if (!eq) return NULL;
    *eq = 0;
    k = trim(line);
    if (strcasecmp(k, key) != 0) { *eq = '='; return NULL; }
    return trim(eq + 1);
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *out, int size, const char *file)
{
    char line[1024];
    const char *found = def ? def : "";
    char value[1024] = "";
    int in = 0, n;
    FILE *f = fopen(file, "r");
    if (f) {
        while (fgets(line, sizeof line, f)) {
            char *v;
            if (strchr(trim(line), '[') == trim(line)) { in = is_section(line, section); continue; }
            if (in && (v = key_value(line, key))) {
                strncpy(value, v, sizeof value - 1);
                found = value;
                break;
            }
        }
        fclose(f);
    }
    if (size <= 0) return 0;
    n = (int)strlen(found);
    if (n > size - 1) n = size - 1;
    memcpy(out, found, n);
    out[n] = 0;
    return n;
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file)
{
    char *text = NULL, line[1024], *copy;
    size_t len = 0, cap = 0;
    int in = 0, done = 0, seen = 0;
    FILE *f = fopen(file, "r");
    FILE *o;
    if (f) {
        while (fgets(line, sizeof line, f)) {
            char add[2200] = "";
            strcpy(add, line);
            copy = strdup(line);
            if (strchr(trim(copy), '[') == trim(copy)) {
                if (in && !done) { snprintf(add, sizeof add, "%s=%s\n%s", key, value, line); done = 1; }
                in = is_section(line, section);
                seen |= in;
            } else if (in && !done && key_value(copy, key)) {
                snprintf(add, sizeof add, "%s=%s\n", key, value);
                done = 1;
            }
            free(copy);
            if (len + strlen(add) + 1 > cap) { cap = (cap + strlen(add) + 1) * 2; text = realloc(text, cap); }
            strcpy(text + len, add);
            len += strlen(add);
        }
        fclose(f);
    }
    o = fopen(file, "w");
    if (!o) { free(text); return 0; }
    if (text) fputs(text, o);
    if (!done) {
        if (!seen) fprintf(o, "%s[%s]\n", (len && text[len - 1] != '\n') ? "\n" : "", section);
        fprintf(o, "%s=%s\n", key, value);
    }
    fclose(o);
    free(text);
    return 1;
}
