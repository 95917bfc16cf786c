/*
 * Stand-in for the Windows DLL calls that StartupMaster declares (user32: SendMessageA and
 * DestroyIcon; shell32: SHGetFileInfoA and ShellExecuteEx), which do not exist on Linux.
 * Mono's dllmap in each program's .config points user32 and shell32 at this library.
 * It does no Windows work: every call returns "nothing found" and writes one line to standard
 * error naming the call and the path or verb it got, so a run shows what the code asked for.
 */
#include <stdio.h>

/* The first fields of SHELLEXECUTEINFO, as StartupMaster's ShellExecuteInfo lays them out. */
struct shell_execute_info {
    int size;
    int mask;
    void *window;
    const char *verb;
    const char *file;
};

int SendMessageA(void *window, int message, int wparam, int lparam)
{
    fprintf(stderr, "SendMessageA: message %d\n", message);
    return 0;
}

int DestroyIcon(int icon)
{
    fprintf(stderr, "DestroyIcon: icon %d\n", icon);
    return 0;
}

int SHGetFileInfoA(const char *path, int attributes, void *info, int info_size, int flags)
{
    fprintf(stderr, "SHGetFileInfoA: %s\n", path ? path : "(no path)");
    return 0;
}

int ShellExecuteEx(struct shell_execute_info *info)
{
    fprintf(stderr, "ShellExecuteEx: verb %s, file %s\n",
            info->verb ? info->verb : "(none)", info->file ? info->file : "(none)");
    return 0;
}
