/* Stand-in for kernel32's GetShortPathNameA (built as libkernel32.so, which Mono loads for
   "kernel32"). This machine has no 8.3 names: the short name of an existing path is the path
   itself, and a path that does not exist gives 0. */
#include <string.h>
#include <unistd.h>

unsigned int GetShortPathNameA(const char *longPath, char *shortPath, unsigned int bufferSize)
{
    size_t len;
    if (longPath == NULL || access(longPath, F_OK) != 0)
        return 0;
    len = strlen(longPath);
    if (shortPath == NULL || bufferSize < len + 1)
        return (unsigned int)(len + 1);
    memcpy(shortPath, longPath, len + 1);
    return (unsigned int)len;
}
