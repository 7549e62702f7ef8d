/* Stand-in for Windows' Shell32.dll, built as libShell32.so beside ZALTAZO.exe so that Mono finds
 * it. It exports only ShellAboutA, which Help > About Windows calls (modWindows.windows_About).
 * There is no shell dialog to show here: it writes the caption and text it was given and the
 * running system's name and version to standard output, and reports success. */

#include <stdio.h>
#include <sys/utsname.h>

int ShellAboutA(int hWnd, const char *szApp, const char *szOtherStuff, int hIcon)
{
    struct utsname system;

    (void)hWnd;
    (void)hIcon;
    printf("%s\n", szApp ? szApp : "");
    if (szOtherStuff && *szOtherStuff)
        printf("%s\n", szOtherStuff);
    if (uname(&system) == 0)
        printf("%s %s %s\n", system.sysname, system.release, system.version);
    fflush(stdout);
    return 1;
}
