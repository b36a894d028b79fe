/* Stand-in for the one call the program makes into Windows' shell32.dll: ShellExecuteA.
 * Mono loads it as libshell32.so from the library path the start command sets. It hands the
 * file or address to the desktop's opener, xdg-open, or to the command that SHELL32_OPENER
 * names, and returns 42 once handed on; 2 (file not found) for a file that does not exist,
 * 31 (no association) when the opener cannot be started. A path's "\" is taken as "/". */
#define _GNU_SOURCE
#include <spawn.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

extern char **environ;

int ShellExecuteA(int hwnd, const char *operation, const char *file, const char *parameters,
                  const char *directory, int show)
{
    char *target = strdup(file ? file : "");
    if (!strstr(target, "://")) {
        for (char *c = target; *c; c++)
            if (*c == '\\')
                *c = '/';
        if (access(target, F_OK) != 0) {
            free(target);
            return 2;
        }
    }
    const char *opener = getenv("SHELL32_OPENER");
    if (!opener || !*opener)
        opener = "xdg-open";
    char *argv[] = { (char *)opener, target, NULL };
    pid_t pid;
    int failed = posix_spawnp(&pid, opener, NULL, NULL, argv, environ);
    free(target);
    return failed ? 31 : 42;
}
