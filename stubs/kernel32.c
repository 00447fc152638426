/* Stand-in for kernel32.dll's GetShortPathName, the one Windows call that Form1 declares.
 * Mono maps kernel32.dll to the running program, so this library is loaded with LD_PRELOAD.
 * These file systems keep no 8.3 names, so a path is its own short form: it is copied as it is.
 * Returns the length copied without the terminator, or, when cchBuffer is too small, the size
 * needed with the terminator, leaving the buffer as it was. */
#include <string.h>

unsigned int GetShortPathName(const char *lpszLongPath, char *lpszShortPath, unsigned int cchBuffer)
{
    size_t length = strlen(lpszLongPath);
    if (lpszShortPath == NULL || length + 1 > cchBuffer)
        return (unsigned int)(length + 1);
    memcpy(lpszShortPath, lpszLongPath, length + 1);
    return (unsigned int)length;
}
