/* Stand-in for user32's WinHelpA (WinHelp), which does not exist off Windows.
   Built with gcc as libuser32.so beside the exe, where Mono finds it for "user32".
   It prints the help file and command it was asked for, and returns 1 when the file exists, else 0. */
#include <stdio.h>
#include <string.h>
#include <unistd.h>

int WinHelpA(int hwnd, const char *file, unsigned int command, const char *data)
{
    char path[4096];
    char *p;
    strncpy(path, file ? file : "", sizeof(path) - 1);
    path[sizeof(path) - 1] = '\0';
    for (p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
    printf("WinHelp: %s command %u\n", path, command);
    fflush(stdout);
    return access(path, F_OK) == 0 ? 1 : 0;
}
