/* Stand-in for shell32.dll's FindExecutableA and ShellExecuteA, built as libshell32.so
   beside Ejecutor.exe. The browser is the one that the BROWSER environment variable names. */
#include <spawn.h>
#include <stdlib.h>
#include <string.h>

extern char **environ;

int FindExecutableA(const char *lpFile, const char *lpDirectory, char *lpResult)
{
    const char *browser = getenv("BROWSER");
    if (browser == NULL || *browser == '\0')
        return 31; /* no program tied to the file */
    /* Navigator hands in 255 characters */
    strncpy(lpResult, browser, 255);
    lpResult[255] = '\0';
    return 42;
}

int ShellExecuteA(int hWnd, const char *lpOperation, const char *lpFile,
                  const char *lpParameters, const char *lpDirectory, int nShowCmd)
{
    char program[4096];
    size_t n = strlen(lpFile);
    pid_t pid;
    while (n > 0 && lpFile[n - 1] == ' ')
        n--;
    if (n == 0 || n >= sizeof program)
        return 2; /* file not found */
    memcpy(program, lpFile, n);
    program[n] = '\0';
    char *argv[] = { program, (char *)lpParameters, NULL };
    if (lpParameters == NULL || *lpParameters == '\0')
        argv[1] = NULL;
    if (posix_spawnp(&pid, program, NULL, NULL, argv, environ) != 0)
        return 2;
    return 42;
}
