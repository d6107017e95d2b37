/* Stand-in for MessageBoxA of Windows' user32.dll, which cannot be had here. The client's build
   compiles it into libuser32.so next to bsFileClnRoot.exe, where Mono finds it for
   Declare ... Lib "user32". It writes "caption: text" on standard error and answers IDOK. */
#include <stdio.h>

int MessageBoxA(void *hwnd, const char *text, const char *caption, unsigned int type)
{
    fprintf(stderr, "%s: %s\n", caption, text);
    return 1;
}
