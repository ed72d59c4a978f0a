/* Stand-in for kernel32.dll: the calls the add-in makes for its settings file, its help file and
 * its temporary files (GetPrivateProfileStringA, WritePrivateProfileStringA, FindFirstFileA,
 * FindClose, GetTempPathA, GetTempFileNameA). They work on this machine's files by Windows'
 * rules: '\' is a path separator, and a name that does not exist as written is looked up
 * without regard to case. */
#include <ctype.h>
#include <dirent.h>
#include <errno.h>
#include <fcntl.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <time.h>
#include <unistd.h>

#define MAX_PATH 260
#define INVALID_HANDLE_VALUE (-1)

#include "winpath.h"

/* ---- settings files (INI) -------------------------------------------------------------- */

typedef struct { char **line; int count; } Lines;

static void free_lines(Lines *l)
{
    for (int i = 0; i < l->count; i++) free(l->line[i]);
    free(l->line);
    l->line = NULL; l->count = 0;
}

static void insert_line(Lines *l, int at, const char *text)
{
    l->line = realloc(l->line, (l->count + 1) * sizeof(char *));
    memmove(l->line + at + 1, l->line + at, (l->count - at) * sizeof(char *));
    l->line[at] = strdup(text);
    l->count++;
}

static void delete_lines(Lines *l, int from, int to)
{
    for (int i = from; i < to; i++) free(l->line[i]);
    memmove(l->line + from, l->line + to, (l->count - to) * sizeof(char *));
    l->count -= to - from;
}

/* Reads the file into lines without their ends; returns 0 when it can't be read. */
static int read_lines(const char *path, Lines *l)
{
    l->line = NULL; l->count = 0;
    FILE *f = fopen(path, "rb");
    if (!f) return 0;
    char *buf = NULL;
    size_t cap = 0;
    ssize_t len;
    while ((len = getline(&buf, &cap, f)) >= 0) {
        while (len > 0 && (buf[len - 1] == '\n' || buf[len - 1] == '\r')) buf[--len] = 0;
        insert_line(l, l->count, buf);
    }
    free(buf);
    fclose(f);
    return 1;
}

static int write_lines(const char *path, const Lines *l)
{
    FILE *f = fopen(path, "wb");
    if (!f) return 0;
    for (int i = 0; i < l->count; i++) fprintf(f, "%s\r\n", l->line[i]);
    return fclose(f) == 0;
}

/* Trims blanks at both ends of [*s, *e). */
static void trim(const char **s, const char **e)
{
    while (*s < *e && isspace((unsigned char)**s)) (*s)++;
    while (*e > *s && isspace((unsigned char)(*e)[-1])) (*e)--;
}

static int same(const char *s, const char *e, const char *name)
{
    return (size_t)(e - s) == strlen(name) && strncasecmp(s, name, e - s) == 0;
}

/* For a "[name]" line gives the trimmed name and returns 1. */
static int section_name(const char *line, const char **s, const char **e)
{
    const char *p = line;
    while (isspace((unsigned char)*p)) p++;
    const char *close = strrchr(p, ']');
    if (*p != '[' || !close) return 0;
    *s = p + 1; *e = close;
    trim(s, e);
    return 1;
}

/* For a "key=value" line (or a bare "key") gives the trimmed key and value; returns 0 for blank
 * lines, comments and section lines. */
static int key_value(const char *line, const char **ks, const char **ke, const char **vs, const char **ve)
{
    const char *p = line;
    while (isspace((unsigned char)*p)) p++;
    if (*p == 0 || *p == ';' || *p == '[') return 0;
    const char *eq = strchr(p, '=');
    *ks = p; *ke = eq ? eq : p + strlen(p);
    trim(ks, ke);
    *vs = eq ? eq + 1 : *ke; *ve = *vs + strlen(*vs);
    if (!eq) *ve = *vs;
    trim(vs, ve);
    return 1;
}

/* Finds the first section of that name: its header line, and the line where it ends. */
static int find_section(const Lines *l, const char *app, int *end)
{
    const char *s, *e;
    for (int i = 0; i < l->count; i++)
        if (section_name(l->line[i], &s, &e) && same(s, e, app)) {
            int j = i + 1;
            while (j < l->count && !section_name(l->line[j], &s, &e)) j++;
            *end = j;
            return i;
        }
    return -1;
}

static int find_key(const Lines *l, int from, int to, const char *key)
{
    const char *ks, *ke, *vs, *ve;
    for (int i = from; i < to; i++)
        if (key_value(l->line[i], &ks, &ke, &vs, &ve) && same(ks, ke, key)) return i;
    return -1;
}

/* Copies a string into a buffer of size characters; returns the characters copied. */
static int copy_out(char *buf, int size, const char *s, size_t len)
{
    if (len > (size_t)size - 1) len = size - 1;
    memcpy(buf, s, len);
    buf[len] = 0;
    return (int)len;
}

/* Appends one name to a list of null-terminated names ended by an empty name. A name that does
 * not fit is cut, and the buffer ends with two nulls. */
static void add_name(char *buf, int size, int *used, const char *s, const char *e, int *cut)
{
    int len = (int)(e - s);
    if (*cut) return;
    if (*used + len + 2 > size) {
        *cut = 1;
        len = size - 2 - *used;
        if (len > 0) memcpy(buf + *used, s, len);
        buf[size - 2] = buf[size - 1] = 0;
        return;
    }
    memcpy(buf + *used, s, len);
    *used += len;
    buf[(*used)++] = 0;
    buf[*used] = 0;
}

int GetPrivateProfileStringA(const char *app, const char *key, const char *def, char *buf,
                             int size, const char *file)
{
    char path[4096];
    Lines l;
    const char *s, *e, *ks, *ke, *vs, *ve;
    int end, used = 0, cut = 0;

    if (!buf || size <= 0) return 0;
    if (!def) def = "";
    unix_path(file, path, sizeof path);
    read_lines(path, &l);

    if (!app || !key) {
        /* The names of the sections, or of the keys of one section. */
        if (size < 2) { buf[0] = 0; free_lines(&l); return 0; }
        buf[0] = buf[1] = 0;
        int from = 0, to = l.count;
        if (!app) {
            for (int i = 0; i < l.count; i++)
                if (section_name(l.line[i], &s, &e)) add_name(buf, size, &used, s, e, &cut);
        } else if ((from = find_section(&l, app, &to)) >= 0) {
            for (int i = from + 1; i < to; i++)
                if (key_value(l.line[i], &ks, &ke, &vs, &ve)) add_name(buf, size, &used, ks, ke, &cut);
        }
        free_lines(&l);
        return cut ? size - 2 : used;
    }

    int n;
    int sec = find_section(&l, app, &end);
    int at = sec < 0 ? -1 : find_key(&l, sec + 1, end, key);
    if (at >= 0) {
        key_value(l.line[at], &ks, &ke, &vs, &ve);
        /* A value in matching quotes comes back without them. */
        if (ve - vs >= 2 && (*vs == '"' || *vs == '\'') && ve[-1] == *vs) { vs++; ve--; }
        n = copy_out(buf, size, vs, ve - vs);
    } else {
        /* The default comes back without its trailing blanks. */
        size_t len = strlen(def);
        while (len > 0 && isspace((unsigned char)def[len - 1])) len--;
        n = copy_out(buf, size, def, len);
    }
    free_lines(&l);
    return n;
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *value, const char *file)
{
    char path[4096];
    Lines l;
    const char *ks, *ke, *vs, *ve;
    int end, ok;

    if (!app) return !key && !value; /* all three absent: flush, nothing is cached here */
    unix_path(file, path, sizeof path);
    read_lines(path, &l);

    int sec = find_section(&l, app, &end);
    if (!key) {
        /* No key: the whole section goes. */
        if (sec >= 0) delete_lines(&l, sec, end);
    } else if (sec < 0) {
        if (value) {
            char *line = malloc(strlen(app) + 3);
            sprintf(line, "[%s]", app);
            insert_line(&l, l.count, line);
            free(line);
            line = malloc(strlen(key) + strlen(value) + 2);
            sprintf(line, "%s=%s", key, value);
            insert_line(&l, l.count, line);
            free(line);
        }
    } else {
        int at = find_key(&l, sec + 1, end, key);
        if (!value) {
            /* No value: the key goes. */
            if (at >= 0) delete_lines(&l, at, at + 1);
        } else {
            const char *name = key;
            size_t nlen = strlen(key);
            if (at >= 0) {
                key_value(l.line[at], &ks, &ke, &vs, &ve);
                name = ks; nlen = ke - ks;
            }
            char *line = malloc(nlen + strlen(value) + 2);
            sprintf(line, "%.*s=%s", (int)nlen, name, value);
            if (at >= 0) {
                free(l.line[at]);
                l.line[at] = line;
            } else {
                /* A new key goes after the last line of its section that is not blank. */
                at = end;
                while (at > sec + 1 && l.line[at - 1][strspn(l.line[at - 1], " \t")] == 0) at--;
                insert_line(&l, at, line);
                free(line);
            }
        }
    }
    ok = write_lines(path, &l);
    free_lines(&l);
    return ok;
}

/* ---- finding files --------------------------------------------------------------------- */

typedef struct { unsigned int low, high; } FILETIME;

/* As the add-in declares it: cFileName holds 512 characters. */
typedef struct {
    int dwFileAttributes;
    FILETIME ftCreationTime, ftLastAccessTime, ftLastWriteTime;
    int nFileSizeHigh, nFileSizeLow, dwReserved0, dwReserved1;
    char cFileName[512];
    char cAlternateFileName[14];
} WIN32_FIND_DATAA;

static DIR *finds[64];

/* Windows' wildcards, without regard to case: '*' any run, '?' one character. */
static int matches(const char *pat, const char *name)
{
    if (*pat == 0) return *name == 0;
    if (*pat == '*') return matches(pat + 1, name) || (*name && matches(pat, name + 1));
    if (*name == 0) return 0;
    if (*pat != '?' && tolower((unsigned char)*pat) != tolower((unsigned char)*name)) return 0;
    return matches(pat + 1, name + 1);
}

static FILETIME file_time(time_t t)
{
    unsigned long long v = ((unsigned long long)t + 11644473600ULL) * 10000000ULL;
    FILETIME ft = { (unsigned int)v, (unsigned int)(v >> 32) };
    return ft;
}

int FindFirstFileA(const char *name, WIN32_FIND_DATAA *data)
{
    char path[4096], dir[4096];
    struct dirent *e;
    struct stat st;
    int h;

    unix_path(name, path, sizeof path);
    char *slash = strrchr(path, '/');
    const char *pat = slash ? slash + 1 : path;
    if (slash == path) strcpy(dir, "/");
    else if (slash) snprintf(dir, sizeof dir, "%.*s", (int)(slash - path), path);
    else strcpy(dir, ".");
    if (strcmp(pat, "*.*") == 0) pat = "*";

    for (h = 1; h < 64 && finds[h]; h++) ;
    if (h == 64 || !*pat || !(finds[h] = opendir(dir))) return INVALID_HANDLE_VALUE;
    while ((e = readdir(finds[h])))
        if (matches(pat, e->d_name) && strcmp(e->d_name, ".") && strcmp(e->d_name, "..")) {
            char full[8192];
            snprintf(full, sizeof full, "%s/%s", dir, e->d_name);
            if (stat(full, &st) != 0) continue;
            memset(data, 0, sizeof *data);
            data->dwFileAttributes = S_ISDIR(st.st_mode) ? 0x10 : access(full, W_OK) ? 0x01 : 0x80;
            data->ftCreationTime = file_time(st.st_mtime);
            data->ftLastAccessTime = file_time(st.st_atime);
            data->ftLastWriteTime = file_time(st.st_mtime);
            data->nFileSizeHigh = (int)((unsigned long long)st.st_size >> 32);
            data->nFileSizeLow = (int)(unsigned int)st.st_size;
            snprintf(data->cFileName, sizeof data->cFileName, "%s", e->d_name);
            return h;
        }
    closedir(finds[h]);
    finds[h] = NULL;
    return INVALID_HANDLE_VALUE;
}

int FindClose(int h)
{
    if (h <= 0 || h >= 64 || !finds[h]) return 0;
    closedir(finds[h]);
    finds[h] = NULL;
    return 1;
}

/* ---- temporary files ------------------------------------------------------------------- */

/* This machine's temporary folder, with a separator at the end. If the buffer is too small,
 * nothing is copied and the size needed (with the closing null) comes back. */
int GetTempPathA(int size, char *buf)
{
    const char *dir = getenv("TMPDIR");
    char path[4096];
    if (!dir || !*dir) dir = "/tmp";
    snprintf(path, sizeof path, "%s%s", dir, dir[strlen(dir) - 1] == '/' ? "" : "/");
    int len = (int)strlen(path);
    if (len + 1 > size || !buf) return len + 1;
    memcpy(buf, path, len + 1);
    return len;
}

/* "<path><first 3 characters of prefix><hex number>.TMP". With unique 0 a number not yet in use
 * is picked and the file is created empty; otherwise the name is only formed. Returns the
 * number, or 0 on failure. */
unsigned int GetTempFileNameA(const char *dir, const char *prefix, unsigned int unique, char *out)
{
    char path[4096], name[MAX_PATH];
    unix_path(dir, path, sizeof path);
    if (!path[0]) strcpy(path, "."); /* no folder: the current one */
    size_t len = strlen(path);
    if (len > MAX_PATH - 14) return 0;
    const char *sep = (len && path[len - 1] == '/') ? "" : "/";
    if (!prefix) prefix = "";

    if (unique) {
        snprintf(out, MAX_PATH, "%s%s%.3s%X.TMP", path, sep, prefix, unique & 0xFFFF);
        return unique;
    }
    unsigned int start = ((unsigned int)time(NULL) ^ (unsigned int)getpid()) & 0xFFFF, n = start;
    do {
        if (n) {
            if (snprintf(name, sizeof name, "%s%s%.3s%X.TMP", path, sep, prefix, n) >= MAX_PATH) return 0;
            int fd = open(name, O_CREAT | O_EXCL | O_WRONLY, 0644);
            if (fd >= 0) {
                close(fd);
                strcpy(out, name);
                return n;
            }
            if (errno != EEXIST) return 0;
        }
        n = (n + 1) & 0xFFFF;
    } while (n != start);
    return 0;
}
