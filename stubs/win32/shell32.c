/* Stand-in for ShellExecuteA (shell32.dll), built as a shared library of that name beside the
 * program: opens lpFile with the program named by the environment variable LOLA_OPEN_WITH
 * (xdg-open when unset), started in lpDirectory, without waiting for it. Both paths may be written
 * with "\" as on Windows. */
#include <stdio.h>
#include <stdlib.h>
#include <sys/stat.h>
#include <sys/wait.h>
#include <unistd.h>

#define SE_ERR_FNF 2
#define SE_ERR_NOASSOC 31

static const char *unix_path(char *buffer, size_t size, const char *path)
{
    char *p;
    if (!path)
        return NULL;
    snprintf(buffer, size, "%s", path);
    for (p = buffer; *p; p++)
        if (*p == '\\')
            *p = '/';
    return buffer;
}

int ShellExecuteA(int hwnd, const char *lpOperation, const char *lpFile, const char *lpParameters,
                  const char *lpDirectory, int nShowCmd)
{
    const char *opener = getenv("LOLA_OPEN_WITH");
    char file[4096], directory[4096];
    struct stat st;
    pid_t child;
    int status;
    lpFile = unix_path(file, sizeof file, lpFile);
    lpDirectory = unix_path(directory, sizeof directory, lpDirectory);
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
