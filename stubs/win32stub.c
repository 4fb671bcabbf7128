/* Stand-in for the user32/kernel32 functions that modDeclarations declares (Windows DLLs can't be
 * had here); Mono loads it in place of "user32" and "kernel32" through the dllmap entries of
 * TQPortableNET.exe.config. A "window" is the running process whose name is the title asked for,
 * and its process id serves as window, process id and process handle alike. Memory is read and
 * written in that process with process_vm_readv/process_vm_writev.
 * Build: gcc -shared -fPIC -o libwin32stub.so win32stub.c */
#define _GNU_SOURCE
#include <dirent.h>
#include <signal.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/uio.h>

int FindWindowA(const char *lpClassName, const char *lpWindowName)
{
    DIR *dir = opendir("/proc");
    struct dirent *entry;
    char path[64], name[64];
    int found = 0;

    (void)lpClassName;
    if (dir == NULL || lpWindowName == NULL) {
        if (dir != NULL) closedir(dir);
        return 0;
    }
    while (found == 0 && (entry = readdir(dir)) != NULL) {
        int pid = atoi(entry->d_name);
        FILE *comm;
        if (pid <= 0) continue;
        snprintf(path, sizeof path, "/proc/%d/comm", pid);
        if ((comm = fopen(path, "r")) == NULL) continue;
        if (fgets(name, sizeof name, comm) != NULL) {
            name[strcspn(name, "\n")] = '\0';
            if (strcmp(name, lpWindowName) == 0) found = pid;
        }
        fclose(comm);
    }
    closedir(dir);
    return found;
}

int GetWindowThreadProcessId(int hWnd, int *lpdwProcessId)
{
    if (lpdwProcessId != NULL) *lpdwProcessId = hWnd;
    return hWnd;
}

int OpenProcess(int dwDesiredAccess, int bInheritHandle, int dwProcessId)
{
    (void)dwDesiredAccess;
    (void)bInheritHandle;
    return dwProcessId > 0 && kill(dwProcessId, 0) == 0 ? dwProcessId : 0;
}

static short Transfer(int hProcess, int lpBaseAddress, void *lpBuffer, int nSize, int *lpDone, int blnWrite)
{
    struct iovec local = { lpBuffer, (size_t)nSize };
    struct iovec remote = { (void *)(uintptr_t)(uint32_t)lpBaseAddress, (size_t)nSize };
    ssize_t done = blnWrite ? process_vm_writev(hProcess, &local, 1, &remote, 1, 0)
                            : process_vm_readv(hProcess, &local, 1, &remote, 1, 0);

    if (lpDone != NULL) *lpDone = done < 0 ? 0 : (int)done;
    return done == nSize;
}

short ReadProcessMemory(int hProcess, int lpBaseAddress, void *lpBuffer, int nSize, int *lpNumberOfBytesRead)
{
    return Transfer(hProcess, lpBaseAddress, lpBuffer, nSize, lpNumberOfBytesRead, 0);
}

short WriteProcessMemory(int hProcess, int lpBaseAddress, void *lpBuffer, int nSize, int *lpNumberOfBytesWritten)
{
    return Transfer(hProcess, lpBaseAddress, lpBuffer, nSize, lpNumberOfBytesWritten, 1);
}

int CloseHandle(int hObject)
{
    (void)hObject;
    return 1;
}
