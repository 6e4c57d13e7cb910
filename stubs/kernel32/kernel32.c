/* Stand-in for the two INI-file calls of Windows' kernel32.dll (GetPrivateProfileStringA,
 * WritePrivateProfileStringA) that IniClass declares; Mono loads it as libkernel32.so.
 * Sections and keys match without regard to case; a '\' in a file name is taken as '/'. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

#define MAXLINES 4096
#define MAXLEN 1024

static void fix_path(const char *in, char *out, size_t n)
{
    size_t i;
    for (i = 0; in[i] && i + 1 < n; i++)
        out[i] = in[i] == '\\' ? '/' : in[i];
    out[i] = 0;
}

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

/* Reads the file into lines without their line ends; returns the count, -1 if it can't open. */
static int read_lines(const char *file, char lines[][MAXLEN])
{
    char path[MAXLEN];
    FILE *f;
    int n = 0;
    fix_path(file, path, sizeof path);
    f = fopen(path, "r");
    if (!f) return -1;
    while (n < MAXLINES && fgets(lines[n], MAXLEN, f)) {
        lines[n][strcspn(lines[n], "\r\n")] = 0;
        n++;
    }
    fclose(f);
    return n;
}

/* Is this line "[section]"? */
static int is_section(const char *line, const char *section)
{
    char buf[MAXLEN], *s;
    strcpy(buf, line);
    s = trim(buf);
    if (*s != '[') return 0;
    s[strcspn(s, "]")] = 0;
    return section == NULL || strcasecmp(trim(s + 1), section) == 0;
}

/* Is this line "key=..."? Sets *value to the text after '='. */
static int is_key(char *line, const char *key, char **value)
{
    char buf[MAXLEN], *eq = strchr(line, '=');
    if (!eq) return 0;
    memcpy(buf, line, eq - line);
    buf[eq - line] = 0;
    if (strcasecmp(trim(buf), key) != 0) return 0;
    *value = eq + 1;
    return 1;
}

unsigned int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                                      char *ret, unsigned int size, const char *file)
{
    static char lines[MAXLINES][MAXLEN];
    const char *found = def ? def : "";
    char *value;
    int n = read_lines(file, lines), i, in = 0;
    for (i = 0; i < n; i++) {
        if (is_section(lines[i], NULL)) in = is_section(lines[i], section);
        else if (in && is_key(lines[i], key, &value)) { found = trim(value); break; }
    }
    if (size == 0) return 0;
    strncpy(ret, found, size - 1);
    ret[size - 1] = 0;
    return strlen(ret);
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value, const char *file)
{
    static char lines[MAXLINES][MAXLEN];
    char path[MAXLEN], *old;
    int n = read_lines(file, lines), i, in = 0, sec = -1, at = -1;
    FILE *f;
    if (n < 0) n = 0;
    for (i = 0; i < n; i++) {
        if (is_section(lines[i], NULL)) {
            in = is_section(lines[i], section);
            if (in) sec = i;
        } else if (in && is_key(lines[i], key, &old)) { at = i; break; }
    }
    if (at < 0) {
        if (n + 2 > MAXLINES) return 0;
        if (sec < 0) {                       /* new section at the end */
            snprintf(lines[n++], MAXLEN, "[%s]", section);
            at = n++;
        } else {                             /* new key after the section's last key */
            for (at = sec + 1; at < n && !is_section(lines[at], NULL); at++) ;
            while (at > sec + 1 && trim(lines[at - 1])[0] == 0) at--;
            memmove(lines[at + 1], lines[at], (size_t)(n - at) * MAXLEN);
            n++;
        }
    }
    snprintf(lines[at], MAXLEN, "%s=%s", key, value ? value : "");
    fix_path(file, path, sizeof path);
    f = fopen(path, "w");
    if (!f) return 0;
    for (i = 0; i < n; i++) fprintf(f, "%s\r\n", lines[i]);
    fclose(f);
    return 1;
}
