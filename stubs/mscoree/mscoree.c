/* Stand-in for mscoree.dll (the Windows runtime loader), only GetCORSystemDirectory: it hands
   back the folder this library lies in, with a trailing '/', where the ngen.exe stand-in lies.
   The caller marshals its buffer as LPWStr, so the text goes out as UTF-16. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <limits.h>
#include <stdlib.h>
#include <string.h>

int GetCORSystemDirectory(unsigned short *buffer, int size, int *length)
{
    Dl_info info;
    char path[PATH_MAX];
    int i, n;

    if (!dladdr((void *)GetCORSystemDirectory, &info) || !realpath(info.dli_fname, path))
        return 0x80004005; /* E_FAIL */
    n = strrchr(path, '/') - path + 1;
    *length = n + 1;
    if (n + 1 > size)
        return 0x8007007A; /* ERROR_INSUFFICIENT_BUFFER */
    for (i = 0; i < n; i++)
        buffer[i] = (unsigned char)path[i];
    buffer[n] = 0;
    return 0;
}
