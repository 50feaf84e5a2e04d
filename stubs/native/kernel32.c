/* Stand-in for the few Windows host calls the programs make (stubs/README.md):
   GetPrivateProfileStringA and WritePrivateProfileStringA on plain INI text files, and Sleep. */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <unistd.h>

static char *read_all(const char *path)
{
    FILE *f = fopen(path, "rb");
    long n;
    char *text;
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    fseek(f, 0, SEEK_SET);
    text = malloc(n + 1);
    n = (long)fread(text, 1, n, f);
    text[n] = 0;
    fclose(f);
    return text;
}

/* Trims a span in place and returns its start; the span ends at *end. */
static char *trim(char *s, char *end)
{
    while (s < end && isspace((unsigned char)*s)) s++;
    while (end > s && isspace((unsigned char)end[-1])) end--;
    *end = 0;
    return s;
}

/* Finds key in section. Gives the key's line span, or the end of the section's last line
   for a key to be added there. Returns 1 for a key found, 0 for a section without it, -1 for
   no such section. */
static int find_key(const char *text, const char *section, const char *key,
                    long *line_start, long *line_end, long *section_end, char *value, long size)
{
    const char *p = text;
    int in_section = 0, found_section = 0;
    while (*p) {
        const char *eol = strchr(p, '\n');
        long len = eol ? eol - p : (long)strlen(p);
        long next = eol ? eol - text + 1 : (long)strlen(text);
        char *line = strndup(p, len);
        char *t = trim(line, line + len);
        char *close = strchr(t, ']');
        char *eq = strchr(t, '=');
        if (*t == '[' && close) {
            in_section = strcasecmp(trim(t + 1, close), section) == 0;
            if (in_section) { found_section = 1; *section_end = next; }
        } else if (in_section && eq) {
            if (strcasecmp(trim(t, eq), key) == 0) {
                char *v = trim(eq + 1, eq + 1 + strlen(eq + 1));
                if (value) { strncpy(value, v, size - 1); value[size - 1] = 0; }
                *line_start = p - text;
                *line_end = next;
                free(line);
                return 1;
            }
            *section_end = next;
        }
        free(line);
        p = text + next;
    }
    return found_section ? 0 : -1;
}

/* Copies the key's value, or lpDefault, into lpReturnedString (cut to nSize - 1 characters
   and ended by a NUL); returns the number of characters copied. */
unsigned int GetPrivateProfileStringA(const char *lpAppName, const char *lpKeyName, const char *lpDefault,
                                      char *lpReturnedString, unsigned int nSize, const char *lpFileName)
{
    char *text = read_all(lpFileName);
    char *value = calloc(nSize + 1, 1);
    long s, e, se;
    const char *result = lpDefault ? lpDefault : "";
    if (nSize == 0) { free(value); free(text); return 0; }
    if (text && lpAppName && lpKeyName && find_key(text, lpAppName, lpKeyName, &s, &e, &se, value, nSize + 1) == 1)
        result = value;
    strncpy(lpReturnedString, result, nSize - 1);
    lpReturnedString[nSize - 1] = 0;
    free(value);
    free(text);
    return (unsigned int)strlen(lpReturnedString);
}

/* Sets key=value in the section, adding the section or the key where missing; returns 1. */
int WritePrivateProfileStringA(const char *lpAppName, const char *lpKeyName, const char *lpString, const char *lpFileName)
{
    char *text = read_all(lpFileName);
    long s = 0, e = 0, se = -1;
    int found;
    FILE *f;
    if (!lpAppName || !lpKeyName || !lpString) { free(text); return 0; }
    if (!text) text = strdup("");
    found = find_key(text, lpAppName, lpKeyName, &s, &e, &se, NULL, 0);
    f = fopen(lpFileName, "wb");
    if (!f) { free(text); return 0; }
    if (found == 1) {
        fwrite(text, 1, s, f);
        fprintf(f, "%s=%s\n", lpKeyName, lpString);
        fputs(text + e, f);
    } else if (found == 0) {
        fwrite(text, 1, se, f);
        if (se > 0 && text[se - 1] != '\n') fputc('\n', f);
        fprintf(f, "%s=%s\n", lpKeyName, lpString);
        fputs(text + se, f);
    } else {
        fputs(text, f);
        if (*text && text[strlen(text) - 1] != '\n') fputc('\n', f);
        fprintf(f, "[%s]\n%s=%s\n", lpAppName, lpKeyName, lpString);
    }
    fclose(f);
    free(text);
    return 1;
}

void Sleep(unsigned int dwMilliseconds)
{
    usleep((useconds_t)dwMilliseconds * 1000);
}
