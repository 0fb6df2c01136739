/* Stand-in for shell32.dll's ShellExecuteA as AutoVerUp declares it: hands the file or URL to the
   desktop's opener (xdg-open on PATH) and returns at once, as the Windows call does.
   Returns a value above 32 on success, as ShellExecute does; 2 (file not found) when nothing was given. */
#include <stdlib.h>
#include <unistd.h>
#include <sys/types.h>

int ShellExecuteA(int hwnd, const char *operation, const char *file, const char *parameters,
                  const char *directory, int showCmd)
{
    pid_t pid;
    (void)hwnd; (void)operation; (void)parameters; (void)showCmd;
    if (file == NULL || *file == '\0')
        return 2;
    pid = fork();
    if (pid < 0)
        return 0;
    if (pid == 0) {
        if (directory != NULL && *directory != '\0' && chdir(directory) != 0)
            _exit(127);
        execlp("xdg-open", "xdg-open", file, (char *)NULL);
        _exit(127);
    }
    return 33;
}
