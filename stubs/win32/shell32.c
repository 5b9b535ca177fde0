/* Stand-in for ShellExecuteA (shell32.dll), built as a shared library of that name beside the
 * program: opens lpFile with the program named by the environment variable LOLA_OPEN_WITH
 * (xdg-open when unset), started in lpDirectory, without waiting for it. */
#include <stdlib.h>
#include <sys/stat.h>
#include <sys/wait.h>
#include <unistd.h>

#define SE_ERR_FNF 2
#define SE_ERR_NOASSOC 31

int ShellExecuteA(int hwnd, const char *lpOperation, const char *lpFile, const char *lpParameters,
                  const char *lpDirectory, int nShowCmd)
{
    const char *opener = getenv("LOLA_OPEN_WITH");
    struct stat st;
    pid_t child;
    int status;
    if (!lpFile || stat(lpFile, &st) != 0)
        return SE_ERR_FNF;
    if (!opener || !*opener)
        opener = "xdg-open";
    child = fork();
    if (child == 0) {
        /* The grandchild runs the opener, so nothing is left waiting to be reaped. */
        if (fork() == 0) {
            if (lpDirectory && *lpDirectory && chdir(lpDirectory) != 0)
                _exit(127);
            execlp(opener, opener, lpFile, (char *)NULL);
            _exit(127);
        }
        _exit(0);
    }
    if (child < 0 || waitpid(child, &status, 0) < 0)
        return SE_ERR_NOASSOC;
    return 42;
}
