/* Stand-in for kernel32's GetPrivateProfileStringA / WritePrivateProfileStringA on Mono:
 * reads and writes INI files (UTF-8 text, [section] and key=value lines, names compared
 * without regard to ASCII case). Backslashes in the file path are taken as '/'.
 * Built as libkernel32.so beside the program, where Mono finds it for "kernel32".
 * Mono hands a Declare's ByVal String back from as many bytes as the string has characters, so
 * each string is left readable that way: Hangul arguments are blanked after use, and the value
 * returned is cut at a character boundary. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static void fix_path(const char *in, char *out, size_t n) {
    size_t i;
    for (i = 0; in[i] && i + 1 < n; i++) out[i] = in[i] == '\\' ? '/' : in[i];
    out[i] = 0;
}

/* Leaves the first (number of characters) bytes of s valid UTF-8 for Mono's copy back. */
static void settle(const char *s) {
    size_t bytes, chars = 0;
    const char *p;
    if (!s) return;
    for (p = s; *p; p++) chars += ((*p & 0xC0) != 0x80);
    bytes = (size_t)(p - s);
    if (bytes > chars) memset((char *)s, ' ', chars);
}

/* Cuts s so that it fits n bytes without splitting a UTF-8 character. */
static void fit(char *s, size_t n) {
    size_t l = strlen(s);
    if (l < n) return;
    l = n - 1;
    while (l > 0 && (s[l] & 0xC0) == 0x80) l--;
    s[l] = 0;
}

static char *trim(char *s) {
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

/* Is this line "[section]" (returns 1 and copies the name) */
static int section_of(const char *line, char *name, size_t n) {
    char buf[1024], *s, *e;
    strncpy(buf, line, sizeof buf - 1); buf[sizeof buf - 1] = 0;
    s = trim(buf);
    if (*s != '[' || !(e = strchr(s, ']'))) return 0;
    *e = 0;
    strncpy(name, trim(s + 1), n - 1); name[n - 1] = 0;
    return 1;
}

/* Is this line "key=value" for key; copies the value */
static int value_of(const char *line, const char *key, char *val, size_t n) {
    char buf[4096], *eq, *k;
    strncpy(buf, line, sizeof buf - 1); buf[sizeof buf - 1] = 0;
    if (!(eq = strchr(buf, '='))) return 0;
    *eq = 0;
    k = trim(buf);
    if (strcasecmp(k, key) != 0) return 0;
    strncpy(val, trim(eq + 1), n - 1); val[n - 1] = 0;
    return 1;
}

long GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                              char *ret, int size, const char *file) {
    char path[4096], line[4096], sec[1024], val[4096];
    int in = 0, found = 0;
    FILE *f;
    if (!ret || size <= 0) return 0;
    fix_path(file, path, sizeof path);
    if ((f = fopen(path, "r")) && app && key) {
        while (fgets(line, sizeof line, f)) {
            line[strcspn(line, "\r\n")] = 0;
            if (section_of(line, sec, sizeof sec)) { in = strcasecmp(sec, app) == 0; continue; }
            if (in && value_of(line, key, val, sizeof val)) { found = 1; break; }
        }
    }
    if (f) fclose(f);
    if (!found) { strncpy(val, def ? def : "", sizeof val - 1); val[sizeof val - 1] = 0; }
    fit(val, (size_t)size);
    strcpy(ret, val);
    settle(app); settle(key); settle(def); settle(file);
    return (long)strlen(ret);
}

long WritePrivateProfileStringA(const char *app, const char *key, const char *value, const char *file) {
    char path[4096], line[4096], sec[1024], val[4096];
    char *out = NULL;
    size_t len = 0, cap = 0;
    int in = 0, done = 0, seen = 0;
    FILE *f;
    if (!app || !key) return 0;
    fix_path(file, path, sizeof path);
#define PUT(s) do { size_t l = strlen(s); if (len + l + 2 > cap) { cap = (len + l + 2) * 2; out = realloc(out, cap); } memcpy(out + len, s, l); len += l; out[len] = 0; } while (0)
    PUT("");
    if ((f = fopen(path, "r"))) {
        while (fgets(line, sizeof line, f)) {
            line[strcspn(line, "\r\n")] = 0;
            if (section_of(line, sec, sizeof sec)) {
                if (in && !done) { PUT(key); PUT("="); PUT(value ? value : ""); PUT("\n"); done = 1; }
                in = strcasecmp(sec, app) == 0;
                seen |= in;
            } else if (in && !done && value_of(line, key, val, sizeof val)) {
                if (value) { PUT(key); PUT("="); PUT(value); PUT("\n"); }
                done = 1;
                continue;
            }
            PUT(line); PUT("\n");
        }
        fclose(f);
    }
    if (!done && value) {
        if (!seen) { PUT("["); PUT(app); PUT("]\n"); }
        PUT(key); PUT("="); PUT(value); PUT("\n");
    }
    if (!(f = fopen(path, "w"))) { free(out); settle(app); settle(key); settle(value); settle(file); return 0; }
    fputs(out, f);
    fclose(f);
    free(out);
    settle(app); settle(key); settle(value); settle(file);
    return 1;
}
