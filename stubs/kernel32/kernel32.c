/* Stand-in for the kernel32.dll entry points that the program declares (IniFiles.vb, Utils.vb),
 * mapped to libkernel32.so by the dllmap in src/app.config. The private-profile functions read
 * and write the INI file for real; Windows paths have their backslashes turned into slashes.
 * SetLocalTime leaves the machine's clock alone and returns FALSE. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

#define MAXLINES 1024
#define LINELEN 1100

static void unixpath(const char *in, char *out, size_t n) {
    size_t i;
    for (i = 0; in[i] && i < n - 1; i++) out[i] = in[i] == '\\' ? '/' : in[i];
    out[i] = 0;
}

static char *trim(char *s) {
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

static int load(const char *file, char lines[][LINELEN]) {
    char path[4096];
    FILE *f;
    int n = 0;
    unixpath(file, path, sizeof path);
    f = fopen(path, "r");
    if (!f) return 0;
    while (n < MAXLINES && fgets(lines[n], LINELEN, f)) {
        lines[n][strcspn(lines[n], "\r\n")] = 0;
        n++;
    }
    fclose(f);
    return n;
}

/* Index of the section header line, or -1. */
static int find_section(char lines[][LINELEN], int n, const char *sec) {
    int i;
    for (i = 0; i < n; i++) {
        char buf[LINELEN], *t;
        strcpy(buf, lines[i]);
        t = trim(buf);
        if (t[0] == '[') {
            char *end = strchr(t, ']');
            if (end) *end = 0;
            if (strcasecmp(trim(t + 1), sec) == 0) return i;
        }
    }
    return -1;
}

/* Index of the key line within the section starting at s, or -1; *next gets the end of it. */
static int find_key(char lines[][LINELEN], int n, int s, const char *key, int *next) {
    int i;
    for (i = s + 1; i < n; i++) {
        char buf[LINELEN], *t, *eq;
        strcpy(buf, lines[i]);
        t = trim(buf);
        if (t[0] == '[') break;
        eq = strchr(t, '=');
        if (!eq) continue;
        *eq = 0;
        if (strcasecmp(trim(t), key) == 0) { *next = i; return i; }
    }
    *next = i;
    return -1;
}

int GetPrivateProfileStringA(const char *app, const char *key, const char *def, char *ret, int size, const char *file) {
    static char lines[MAXLINES][LINELEN];
    const char *val = def ? def : "";
    char buf[LINELEN];
    int n, s, k, end, len;
    if (size <= 0) return 0;
    n = load(file, lines);
    if (app && key && (s = find_section(lines, n, app)) >= 0 && (k = find_key(lines, n, s, key, &end)) >= 0) {
        strcpy(buf, lines[k]);
        val = trim(strchr(buf, '=') + 1);
    }
    len = (int)strlen(val);
    if (len > size - 1) len = size - 1;
    memcpy(ret, val, len);
    ret[len] = 0;
    return len;
}

int GetPrivateProfileIntA(const char *app, const char *key, int def, const char *file) {
    char buf[64];
    if (GetPrivateProfileStringA(app, key, "", buf, sizeof buf, file) == 0) return def;
    return atoi(buf);
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *val, const char *file) {
    static char lines[MAXLINES][LINELEN];
    char path[4096];
    FILE *f;
    int n, s, k, end, i;
    if (!app) return 1; /* flush: nothing is cached */
    n = load(file, lines);
    s = find_section(lines, n, app);
    if (s < 0) {
        if (!key || !val) return 1;
        snprintf(lines[n++], LINELEN, "[%s]", app);
        s = n - 1;
    }
    if (!key) { /* delete the whole section */
        find_key(lines, n, s, "", &end);
        memmove(lines[s], lines[end], (size_t)(n - end) * LINELEN);
        n -= end - s;
    } else {
        k = find_key(lines, n, s, key, &end);
        if (k >= 0 && !val) {
            memmove(lines[k], lines[k + 1], (size_t)(n - k - 1) * LINELEN);
            n--;
        } else if (k >= 0) {
            snprintf(lines[k], LINELEN, "%s=%s", key, val);
        } else if (val && n < MAXLINES) {
            memmove(lines[end + 1], lines[end], (size_t)(n - end) * LINELEN);
            snprintf(lines[end], LINELEN, "%s=%s", key, val);
            n++;
        }
    }
    unixpath(file, path, sizeof path);
    f = fopen(path, "w");
    if (!f) return 0;
    for (i = 0; i < n; i++) fprintf(f, "%s\n", lines[i]);
    fclose(f);
    return 1;
}

int SetLocalTime(const void *time) {
    (void)time;
    return 0;
}
