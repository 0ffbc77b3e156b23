/* Stand-in for Windows' user32.dll, which this machine cannot have: Mono loads libuser32.so from the
   program's folder for DllImport("user32.dll"). Its MessageBoxA shows no box: it writes the caption
   and text to standard output and answers IDOK. */
#include <stdio.h>

int MessageBoxA(unsigned int hWnd, const char *lpText, const char *lpCaption, unsigned int uType)
{
    printf("%s: %s\n", lpCaption, lpText);
    fflush(stdout);
    return 1; /* IDOK */
}
