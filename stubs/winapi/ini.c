/* Stand-in for KERNEL32's GetPrivateProfileStringA: reads a value, or the section/key names, from an INI file. */
#define _GNU_SOURCE
#include <ctype.h>
#include <dirent.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

/* Trims blanks at both ends in place and returns the new start. */
static char *trim(char *s)
{
    char *e;
    while (*s == ' ' || *s == '\t')
        s++;
    e = s + strlen(s);
    while (e > s && (e[-1] == ' ' || e[-1] == '\t' || e[-1] == '\r' || e[-1] == '\n'))
        *--e = '\0';
    return s;
}

/* A Windows path as the callers build it ("C:\dir\x.ini", "/cwd\POSSimple.ini") becomes a
 * POSIX one: backslashes turn into slashes and a drive letter is dropped. */
static char *posix_path(const char *win)
{
    char *p, *q;
    if (win[0] != '\0' && win[1] == ':' && isalpha((unsigned char)win[0]))
        win += 2;
    p = strdup(win);
    if (p == NULL)
        return NULL;
    for (q = p; *q; q++)
        if (*q == '\\')
            *q = '/';
    return p;
}

/* Windows file names ignore case: when the exact path is missing, each part is matched
 * against the directory entries without regard to case. */
static FILE *open_nocase(const char *path)
{
    FILE *f = fopen(path, "r");
    char *copy, *out, *part, *save = NULL;
    size_t len;

    if (f != NULL)
        return f;
    len = strlen(path) + 2;
    copy = strdup(path);
    out = calloc(len, 1);
    if (copy == NULL || out == NULL) {
        free(copy);
        free(out);
        return NULL;
    }
    if (path[0] == '/')
        strcpy(out, "/");
    for (part = strtok_r(copy, "/", &save); part != NULL; part = strtok_r(NULL, "/", &save)) {
        size_t base = strlen(out);
        DIR *d = opendir(base ? out : ".");
        struct dirent *de;
        const char *name = part;
        if (d != NULL) {
            while ((de = readdir(d)) != NULL)
                if (strcasecmp(de->d_name, part) == 0) {
                    name = de->d_name;
                    break;
                }
        }
        if (base && out[base - 1] != '/')
            strcat(out, "/");
        strcat(out, name);
        if (d != NULL)
            closedir(d);
    }
    f = fopen(out, "r");
    free(copy);
    free(out);
    return f;
}

/* Copies one string into the caller's buffer, cut to size - 1 characters and ended with a
 * NUL; returns the number of characters copied. */
static uint32_t copy_value(char *ret, uint32_t size, const char *val)
{
    size_t n = strlen(val);
    if (n > size - 1)
        n = size - 1;
    memcpy(ret, val, n);
    ret[n] = '\0';
    return (uint32_t)n;
}

/* A list of names (lpAppName or lpKeyName NULL): each name ends with a NUL and the list with
 * a second one. Returns the count without the last NUL, size - 2 when the list is cut. */
struct list {
    char *ret;
    uint32_t size, used;
    int full;
};

static void list_add(struct list *l, const char *name)
{
    size_t n = strlen(name);
    if (l->full)
        return;
    if (l->used + n + 2 > l->size) {
        /* The last name is cut to fill the buffer up to its two closing NULs. */
        if (l->size >= 2) {
            memcpy(l->ret + l->used, name, l->size - 2 - l->used);
            l->used = l->size - 2;
        }
        l->full = 1;
        return;
    }
    memcpy(l->ret + l->used, name, n + 1);
    l->used += (uint32_t)n + 1;
}

static uint32_t list_end(struct list *l)
{
    if (l->size == 1) {
        l->ret[0] = '\0';
        return 0;
    }
    l->ret[l->used] = '\0';
    l->ret[l->used + 1] = '\0';
    return l->used;
}

uint32_t GetPrivateProfileStringA(const char *lpAppName, const char *lpKeyName, const char *lpDefault,
                                  char *lpReturnedString, uint32_t nSize, const char *lpFileName)
{
    char *path, *line = NULL, *def, *p;
    size_t cap = 0;
    FILE *f = NULL;
    int in_section = 0, found = 0;
    uint32_t n;
    struct list l = { lpReturnedString, nSize, 0, 0 };

    if (lpReturnedString == NULL || nSize == 0)
        return 0;

    if (lpFileName != NULL && (path = posix_path(lpFileName)) != NULL) {
        f = open_nocase(path);
        free(path);
    }

    while (f != NULL && getline(&line, &cap, f) != -1) {
        char *s = trim(line), *eq;
        if (s == line && (unsigned char)s[0] == 0xEF && (unsigned char)s[1] == 0xBB && (unsigned char)s[2] == 0xBF)
            s = trim(s + 3);
        if (*s == '\0' || *s == ';')
            continue;
        if (*s == '[') {
            char *end = strchr(s, ']');
            if (end != NULL)
                *end = '\0';
            s = trim(s + 1);
            if (lpAppName == NULL) {
                list_add(&l, s);
                in_section = 0;
            } else {
                in_section = strcasecmp(s, lpAppName) == 0;
            }
            continue;
        }
        if (!in_section)
            continue;
        eq = strchr(s, '=');
        if (eq != NULL)
            *eq = '\0';
        p = trim(s);
        if (lpKeyName == NULL) {
            list_add(&l, p);
            continue;
        }
        if (strcasecmp(p, lpKeyName) != 0)
            continue;
        p = eq != NULL ? trim(eq + 1) : s + strlen(s);
        n = (uint32_t)strlen(p);
        /* A value in matching quotes is returned without them. */
        if (n >= 2 && (p[0] == '"' || p[0] == '\'') && p[n - 1] == p[0]) {
            p[n - 1] = '\0';
            p++;
        }
        n = copy_value(lpReturnedString, nSize, p);
        found = 1;
        break;
    }
    free(line);
    if (f != NULL)
        fclose(f);

    if (lpAppName == NULL || lpKeyName == NULL)
        return list_end(&l);
    if (found)
        return n;

    /* Key, section or file missing: the default, with its trailing blanks removed. */
    def = strdup(lpDefault != NULL ? lpDefault : "");
    if (def == NULL) {
        lpReturnedString[0] = '\0';
        return 0;
    }
    p = def + strlen(def);
    while (p > def && p[-1] == ' ')
        *--p = '\0';
    n = copy_value(lpReturnedString, nSize, def);
    free(def);
    return n;
}
