/* Stand-in for the parts of Windows' kernel32.dll that the programs call: the INI file
 * functions on real files, GlobalMemoryStatus from /proc/meminfo and GetVolumeInformationA from
 * the file system's id. Built as libkernel32.so beside the programs, where Mono finds it. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/statvfs.h>

/* Windows paths name the same files with "\" read as "/"; a drive letter names the root. */
static char *unix_path(const char *path)
{
    char *p = strdup(path), *c;
    for (c = p; *c; c++)
        if (*c == '\\')
            *c = '/';
    if (p[0] && p[1] == ':')
        memmove(p, p + 2, strlen(p + 2) + 1);
    return p;
}

/* The programs declare these calls with ByVal String, which Mono marshals as VBByRefStr: after
 * the call it reads each string back as UTF-8, as many bytes as the string had characters. An
 * input string is left as ASCII so that any such prefix of it reads back; the callers pass
 * copies, so nothing they keep changes. */
static void settle(const char *s)
{
    for (char *c = (char *)s; c && *c; c++)
        if ((unsigned char)*c >= 0x80)
            *c = '?';
}

typedef struct { char **lines; int count; } ini_file;

static ini_file ini_read(const char *path)
{
    ini_file f = {NULL, 0};
    char *name = unix_path(path), *line = NULL;
    size_t cap = 0;
    ssize_t n;
    FILE *in = fopen(name, "r");
    free(name);
    if (!in)
        return f;
    while ((n = getline(&line, &cap, in)) >= 0) {
        while (n > 0 && (line[n - 1] == '\n' || line[n - 1] == '\r'))
            line[--n] = 0;
        f.lines = realloc(f.lines, sizeof(char *) * (f.count + 1));
        f.lines[f.count++] = strdup(line);
    }
    free(line);
    fclose(in);
    return f;
}

static void ini_free(ini_file *f)
{
    for (int i = 0; i < f->count; i++)
        free(f->lines[i]);
    free(f->lines);
}

/* Copies s without its leading and trailing blanks into out (of the same size at least). */
static void trim(const char *s, size_t len, char *out)
{
    while (len && (*s == ' ' || *s == '\t'))
        s++, len--;
    while (len && (s[len - 1] == ' ' || s[len - 1] == '\t'))
        len--;
    memcpy(out, s, len);
    out[len] = 0;
}

/* The line of "[section]", or -1. */
static int find_section(const ini_file *f, const char *section)
{
    for (int i = 0; i < f->count; i++) {
        char *line = f->lines[i], name[strlen(line) + 1];
        char *end = strchr(line, ']');
        trim(line, strlen(line), name);
        if (name[0] != '[' || !end)
            continue;
        trim(strchr(line, '[') + 1, end - strchr(line, '[') - 1, name);
        if (strcasecmp(name, section) == 0)
            return i;
    }
    return -1;
}

/* The line of "key=value" inside the section that starts at line start, or -1; *last is the
 * section's last line that is not blank. */
static int find_key(const ini_file *f, int start, const char *key, int *last)
{
    *last = start;
    for (int i = start + 1; i < f->count; i++) {
        char *line = f->lines[i], *eq = strchr(line, '='), name[strlen(line) + 1];
        trim(line, strlen(line), name);
        if (name[0] == '[')
            break;
        if (name[0])
            *last = i;
        if (!eq)
            continue;
        trim(line, eq - line, name);
        if (strcasecmp(name, key) == 0)
            return i;
    }
    return -1;
}

unsigned int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                                      char *result, unsigned int size, const char *file)
{
    ini_file f = ini_read(file);
    int last, at = find_section(&f, section);
    const char *value = def ? def : "";
    char found[4096] = "";
    if (at >= 0 && (at = find_key(&f, at, key, &last)) >= 0) {
        char *eq = strchr(f.lines[at], '=') + 1;
        trim(eq, strlen(eq) < sizeof found ? strlen(eq) : sizeof found - 1, found);
        value = found;
    }
    size_t n = strlen(value);
    if (size == 0)
        n = 0;
    else if (n > size - 1)
        for (n = size - 1; n > 0 && ((unsigned char)value[n] & 0xC0) == 0x80; n--)
            ;                                 /* cut at a character's start */
    memcpy(result, value, n);
    if (size)
        result[n] = 0;
    ini_free(&f);
    settle(section), settle(key), settle(def), settle(file);
    return (unsigned int)n;
}

/* Writes key=value into the section, making the file, section and key as needed and keeping
 * the rest of the file. A null value deletes the key. */
int WritePrivateProfileStringA(const char *section, const char *key, const char *value, const char *file)
{
    ini_file f = ini_read(file);
    int last = 0, at = find_section(&f, section), line = -1;
    char entry[strlen(key) + (value ? strlen(value) : 0) + 2];
    if (at >= 0)
        line = find_key(&f, at, key, &last);
    if (value)
        sprintf(entry, "%s=%s", key, value);

    char *name = unix_path(file);
    FILE *out = fopen(name, "w");
    free(name);
    if (!out) {
        ini_free(&f);
        settle(section), settle(key), settle(value), settle(file);
        return 0;
    }
    for (int i = 0; i < f.count; i++) {
        if (i == line && !value)
            continue;
        fprintf(out, "%s\r\n", i == line ? entry : f.lines[i]);
        if (i == last && at >= 0 && line < 0 && value)
            fprintf(out, "%s\r\n", entry);
    }
    if (at < 0 && value)
        fprintf(out, "[%s]\r\n%s\r\n", section, entry);
    fclose(out);
    ini_free(&f);
    settle(section), settle(key), settle(value), settle(file);
    return 1;
}

typedef struct {
    uint32_t dwLength, dwMemoryLoad, dwTotalPhys, dwAvailPhys, dwTotalPageFile, dwAvailPageFile,
        dwTotalVirtual, dwAvailVirtual;
} MEMORYSTATUS;

/* Sizes over 4 GB - 1 are capped there, as Windows does in this 32-bit structure. */
static uint32_t cap(unsigned long long bytes)
{
    return bytes > 0xFFFFFFFFull ? 0xFFFFFFFFu : (uint32_t)bytes;
}

void GlobalMemoryStatus(MEMORYSTATUS *status)
{
    unsigned long long total = 0, avail = 0, swap = 0, swapfree = 0, kb;
    char name[64];
    FILE *in = fopen("/proc/meminfo", "r");
    while (in && fscanf(in, "%63s %llu kB", name, &kb) == 2) {
        if (!strcmp(name, "MemTotal:")) total = kb * 1024;
        if (!strcmp(name, "MemAvailable:")) avail = kb * 1024;
        if (!strcmp(name, "SwapTotal:")) swap = kb * 1024;
        if (!strcmp(name, "SwapFree:")) swapfree = kb * 1024;
    }
    if (in)
        fclose(in);
    status->dwLength = sizeof *status;
    status->dwMemoryLoad = total ? (uint32_t)((total - avail) * 100 / total) : 0;
    status->dwTotalPhys = cap(total);
    status->dwAvailPhys = cap(avail);
    status->dwTotalPageFile = cap(total + swap);
    status->dwAvailPageFile = cap(avail + swapfree);
    status->dwTotalVirtual = 0xFFFFFFFFu;
    status->dwAvailVirtual = 0xFFFFFFFFu;
}

int GetVolumeInformationA(const char *root, char *volumeName, unsigned int volumeNameSize,
                          uint32_t *serial, uint32_t *maxComponentLength, uint32_t *flags,
                          char *fileSystemName, unsigned int fileSystemNameSize)
{
    struct statvfs vfs;
    char *path = unix_path(root && *root ? root : "/");
    int ok = statvfs(*path ? path : "/", &vfs) == 0;
    free(path);
    if (!ok)
        return 0;
    if (volumeName && volumeNameSize)
        volumeName[0] = 0;
    if (fileSystemName && fileSystemNameSize)
        fileSystemName[0] = 0;
    if (serial)
        *serial = (uint32_t)vfs.f_fsid;
    if (maxComponentLength)
        *maxComponentLength = (uint32_t)vfs.f_namemax;
    if (flags)
        *flags = 0;
    return 1;
}
