/* Stand-in for Windows path handling in native code: libgdiplus (Image.FromFile, Image.Save)
   opens files itself with fopen, where MONO_IOMAP does not reach. Loaded with LD_PRELOAD, this
   turns "\" into "/" in the paths given to fopen, as MONO_IOMAP does for managed file access. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

static FILE *open_slashed(const char *name, const char *path, const char *mode)
{
    FILE *(*real)(const char *, const char *) = (FILE *(*)(const char *, const char *))dlsym(RTLD_NEXT, name);
    if (path == NULL || strchr(path, '\\') == NULL)
        return real(path, mode);
    char *copy = strdup(path);
    for (char *c = copy; *c; c++)
        if (*c == '\\')
            *c = '/';
    FILE *file = real(copy, mode);
    free(copy);
    return file;
}

FILE *fopen(const char *path, const char *mode) { return open_slashed("fopen", path, mode); }
FILE *fopen64(const char *path, const char *mode) { return open_slashed("fopen64", path, mode); }
