/* Stand-in for shell32.dll's ShellExecuteA: the browser and mail program are not rebuilt, so it
   opens nothing and reports the operation and file on standard error. Mono loads it as
   libshell32.so. A result above 32 means success. */
#include <stdio.h>

int ShellExecuteA(int hwnd, const char *lpOperation, const char *lpFile, const char *lpParameters,
                  const char *lpDirectory, int nShowCmd)
{
    fprintf(stderr, "ShellExecute: %s %s\n", lpOperation ? lpOperation : "(default)", lpFile ? lpFile : "");
    fflush(stderr);
    return 42;
}
