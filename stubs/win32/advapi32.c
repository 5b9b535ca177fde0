/* Stand-in for the Windows registry calls Lola makes (advapi32.dll), built as a shared library of
 * that name beside the program. Keys and values come from a file in the Windows .reg export format
 * named by the environment variable LOLA_REGISTRY; it is only read. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define ERROR_SUCCESS 0
#define ERROR_FILE_NOT_FOUND 2
#define ERROR_INVALID_HANDLE 6
#define ERROR_MORE_DATA 234
#define REG_SZ 1
#define REG_DWORD 4
#define MAX_KEYS 64
#define LINE 1024

static char open_keys[MAX_KEYS][LINE];

static const char *root_name(int hKey)
{
    switch ((unsigned int)hKey) {
    case 0x80000000u: return "HKEY_CLASSES_ROOT";
    case 0x80000001u: return "HKEY_CURRENT_USER";
    case 0x80000002u: return "HKEY_LOCAL_MACHINE";
    case 0x80000003u: return "HKEY_USERS";
    }
    return NULL;
}

static void trim_end(char *s)
{
    size_t n = strlen(s);
    while (n > 0 && (s[n - 1] == '\n' || s[n - 1] == '\r' || s[n - 1] == ' '))
        s[--n] = '\0';
}

/* Opens the registry file positioned just after the header of key, or returns NULL. */
static FILE *open_at_key(const char *key)
{
    const char *path = getenv("LOLA_REGISTRY");
    char line[LINE];
    FILE *f = path ? fopen(path, "r") : NULL;
    if (!f)
        return NULL;
    while (fgets(line, sizeof line, f)) {
        trim_end(line);
        size_t n = strlen(line);
        if (n > 2 && line[0] == '[' && line[n - 1] == ']') {
            line[n - 1] = '\0';
            if (strcasecmp(line + 1, key) == 0)
                return f;
        }
    }
    fclose(f);
    return NULL;
}

int RegOpenKeyExA(int hKey, const char *lpSubKey, int ulOptions, int samDesired, int *phkResult)
{
    const char *root = root_name(hKey);
    char key[LINE];
    FILE *f;
    int i;
    if (!root)
        return ERROR_INVALID_HANDLE;
    snprintf(key, sizeof key, "%s\\%s", root, lpSubKey ? lpSubKey : "");
    f = open_at_key(key);
    if (!f)
        return ERROR_FILE_NOT_FOUND;
    fclose(f);
    for (i = 0; i < MAX_KEYS; i++) {
        if (open_keys[i][0] == '\0') {
            strcpy(open_keys[i], key);
            *phkResult = i + 1;
            return ERROR_SUCCESS;
        }
    }
    return ERROR_FILE_NOT_FOUND;
}

int RegCloseKey(int hKey)
{
    if (hKey < 1 || hKey > MAX_KEYS || open_keys[hKey - 1][0] == '\0')
        return ERROR_INVALID_HANDLE;
    open_keys[hKey - 1][0] = '\0';
    return ERROR_SUCCESS;
}

/* Reads "Name"="text" (with \\ and \" escapes) or "Name"=dword:hex; the name @ is the default value. */
int RegQueryValueExA(int hKey, const char *lpValueName, int lpReserved, int *lpType,
                     unsigned char *lpData, int *lpcbData)
{
    char line[LINE], name[LINE], value[LINE];
    const char *want = (lpValueName && *lpValueName) ? lpValueName : "@";
    int type = 0, size = 0;
    unsigned int dword = 0;
    FILE *f;
    if (hKey < 1 || hKey > MAX_KEYS || open_keys[hKey - 1][0] == '\0')
        return ERROR_INVALID_HANDLE;
    f = open_at_key(open_keys[hKey - 1]);
    if (!f)
        return ERROR_FILE_NOT_FOUND;
    while (!type && fgets(line, sizeof line, f) && line[0] != '[') {
        char *p = line, *eq;
        size_t n = 0;
        trim_end(line);
        if (*p == '"') {
            for (p++; *p && *p != '"'; p++)
                name[n++] = *p;
            if (*p) p++;
        } else if (*p == '@') {
            name[n++] = *p++;
        }
        name[n] = '\0';
        eq = p;
        if (n == 0 || *eq != '=' || strcasecmp(name, want) != 0)
            continue;
        p = eq + 1;
        if (*p == '"') {
            for (n = 0, p++; *p && *p != '"'; p++) {
                if (*p == '\\' && p[1]) p++;
                value[n++] = *p;
            }
            value[n] = '\0';
            type = REG_SZ;
            size = (int)n + 1;
        } else if (strncasecmp(p, "dword:", 6) == 0) {
            dword = (unsigned int)strtoul(p + 6, NULL, 16);
            type = REG_DWORD;
            size = 4;
        }
    }
    fclose(f);
    if (!type)
        return ERROR_FILE_NOT_FOUND;
    if (lpType)
        *lpType = type;
    if (lpData) {
        if (*lpcbData < size) {
            *lpcbData = size;
            return ERROR_MORE_DATA;
        }
        memcpy(lpData, type == REG_SZ ? (void *)value : (void *)&dword, size);
    }
    *lpcbData = size;
    return ERROR_SUCCESS;
}
