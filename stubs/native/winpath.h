/* Windows paths on this file system, for the C stand-ins of the Windows DLLs. */
#include <dirent.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>

/* Copies a Windows path into out with '/' separators; each part that is not there as written
 * is replaced by an entry of its folder with the same name in another case. */
static void unix_path(const char *in, char *out, size_t size)
{
    struct stat st;
    size_t n = 0;
    for (; in && *in && n + 1 < size; in++)
        out[n++] = (*in == '\\') ? '/' : *in;
    out[n] = 0;
    if (stat(out, &st) == 0)
        return;

    for (char *name = out; *name; ) {
        while (*name == '/') name++;
        if (!*name) break;
        char *end = strchr(name, '/');
        if (end) *end = 0;
        if (lstat(out, &st) != 0) {
            const char *dir = name == out ? "." : name - 1 == out ? "/" : out;
            if (name - 1 > out) name[-1] = 0;
            DIR *d = opendir(dir);
            struct dirent *e;
            while (d && (e = readdir(d)))
                if (strcasecmp(e->d_name, name) == 0) {
                    memcpy(name, e->d_name, strlen(name));
                    break;
                }
            if (d) closedir(d);
            if (name - 1 > out) name[-1] = '/';
        }
        if (end) *end = '/';
        name += strlen(name);
        if (end) name = end + 1;
    }
}
