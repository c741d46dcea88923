/* Stand-in for ADVAPI32's RegOpenKeyExA, RegEnumKeyExA and RegCloseKey: reads the keys from registry.reg beside this library. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define REG_ERROR_SUCCESS 0
#define REG_ERROR_FILE_NOT_FOUND 2
#define REG_ERROR_INVALID_HANDLE 6
#define REG_ERROR_MORE_DATA 234
#define REG_ERROR_NO_MORE_ITEMS 259
#define REG_MAX_HANDLES 64

/* Key paths of the open handles; handle n is reg_open[n - 1]. */
static char *reg_open[REG_MAX_HANDLES];

/* The registry file: every line "[HKEY_...\a\b]" names a key (and so its parents); other lines
 * (values, comments starting with ';') are skipped. Returns the key paths in file order, NULL-ended. */
static char **reg_load(void)
{
    Dl_info info;
    char path[4096], line[4096], *slash, **keys = NULL;
    size_t n = 0;
    FILE *f;

    if (!dladdr((void *)reg_load, &info) || !info.dli_fname)
        return NULL;
    snprintf(path, sizeof path, "%s", info.dli_fname);
    slash = strrchr(path, '/');
    snprintf(slash ? slash + 1 : path, sizeof path - (slash ? (size_t)(slash + 1 - path) : 0), "registry.reg");
    f = fopen(path, "r");
    if (!f)
        return NULL;
    while (fgets(line, sizeof line, f)) {
        char *end = strchr(line, ']');
        if (line[0] != '[' || !end)
            continue;
        *end = '\0';
        keys = realloc(keys, (n + 2) * sizeof *keys);
        keys[n++] = strdup(line + 1);
    }
    fclose(f);
    if (keys)
        keys[n] = NULL;
    return keys;
}

static void reg_free(char **keys)
{
    for (char **k = keys; k && *k; k++)
        free(*k);
    free(keys);
}

/* The path of a predefined root key or of an open handle, or NULL. */
static const char *reg_path(int32_t hkey)
{
    switch ((uint32_t)hkey) {
    case 0x80000000u: return "HKEY_CLASSES_ROOT";
    case 0x80000001u: return "HKEY_CURRENT_USER";
    case 0x80000002u: return "HKEY_LOCAL_MACHINE";
    case 0x80000003u: return "HKEY_USERS";
    }
    if (hkey >= 1 && hkey <= REG_MAX_HANDLES)
        return reg_open[hkey - 1];
    return NULL;
}

/* If key lies below parent, the length of parent's path in key (where the child name starts after
 * a backslash); 0 when it does not. */
static size_t reg_below(const char *key, const char *parent)
{
    size_t len = strlen(parent);
    if (strncasecmp(key, parent, len) == 0 && key[len] == '\\' && key[len + 1] != '\0')
        return len + 1;
    return 0;
}

int32_t RegOpenKeyExA(int32_t hKey, const char *lpSubKey, int32_t ulOptions, int32_t samDesired, int32_t *phkResult)
{
    const char *base = reg_path(hKey);
    char *full;
    char **keys, **k;
    int found = 0;
    (void)ulOptions;
    (void)samDesired;

    if (!base)
        return REG_ERROR_INVALID_HANDLE;
    if (lpSubKey && *lpSubKey) {
        full = malloc(strlen(base) + strlen(lpSubKey) + 2);
        sprintf(full, "%s\\%s", base, lpSubKey);
    } else {
        full = strdup(base);
    }
    keys = reg_load();
    for (k = keys; k && *k && !found; k++)
        found = strcasecmp(*k, full) == 0 || reg_below(*k, full);
    reg_free(keys);
    for (int i = 0; found && i < REG_MAX_HANDLES; i++) {
        if (!reg_open[i]) {
            reg_open[i] = full;
            *phkResult = i + 1;
            return REG_ERROR_SUCCESS;
        }
    }
    free(full);
    return REG_ERROR_FILE_NOT_FOUND;
}

/* Names the dwIndex-th direct subkey of hKey, in the order the registry file first mentions them. */
int32_t RegEnumKeyExA(int32_t hKey, int32_t dwIndex, char *lpName, int32_t *lpcbName, int32_t lpReserved,
                      char *lpClass, int32_t *lpcbClass, int32_t *lpftLastWriteTime)
{
    const char *parent = reg_path(hKey);
    char **keys, **k, **names = NULL;
    int32_t count = 0, rc = REG_ERROR_NO_MORE_ITEMS;
    (void)lpReserved;

    if (!parent)
        return REG_ERROR_INVALID_HANDLE;
    keys = reg_load();
    for (k = keys; k && *k; k++) {
        size_t at = reg_below(*k, parent);
        char *name, *cut;
        int seen = 0;
        if (!at)
            continue;
        name = *k + at;
        if ((cut = strchr(name, '\\')))
            *cut = '\0';
        for (int32_t i = 0; i < count && !seen; i++)
            seen = strcasecmp(names[i], name) == 0;
        if (!seen) {
            names = realloc(names, (count + 1) * sizeof *names);
            names[count++] = name;
        }
    }
    if (dwIndex >= 0 && dwIndex < count) {
        size_t len = strlen(names[dwIndex]);
        if ((int32_t)len >= *lpcbName) {
            rc = REG_ERROR_MORE_DATA;
        } else {
            memcpy(lpName, names[dwIndex], len + 1);
            *lpcbName = (int32_t)len;
            if (lpClass && lpcbClass && *lpcbClass > 0)
                lpClass[0] = '\0';
            if (lpcbClass)
                *lpcbClass = 0;
            if (lpftLastWriteTime)
                lpftLastWriteTime[0] = lpftLastWriteTime[1] = 0;
            rc = REG_ERROR_SUCCESS;
        }
    }
    free(names);
    reg_free(keys);
    return rc;
}

int32_t RegCloseKey(int32_t hKey)
{
    if (hKey < 1 || hKey > REG_MAX_HANDLES || !reg_open[hKey - 1])
        return REG_ERROR_INVALID_HANDLE;
    free(reg_open[hKey - 1]);
    reg_open[hKey - 1] = NULL;
    return REG_ERROR_SUCCESS;
}
