/*
 * Stand-in for a fixed Mono URL opening. Debian's Mono 6.8 cannot open an http:// or https://
 * address with Process.Start: its shell-execute path for Unix first looks for the address as a
 * program, then finds xdg-open and gives up all the same, on the first failure (upstream Mono
 * issue 19836, fixed only in later Mono that no registry here serves).
 *
 * Loaded into mono with LD_PRELOAD, this makes a path that ends in an http:// or https:// address
 * look like an executable file to Mono, and when Mono runs it, runs `xdg-open <address>` instead.
 * It touches no other path or call. Once it is in mono it takes LD_PRELOAD out of the environment,
 * so no child of mono inherits it; a process that starts mono (such as `dotnet test`) hands it on.
 *
 * Build: gcc -shared -fPIC -o url-opener.so url-opener.c -ldl
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <unistd.h>

__attribute__((constructor)) static void loaded(void)
{
    if (strncmp(program_invocation_short_name, "mono", 4) == 0)
        unsetenv("LD_PRELOAD");
}

/* The address a path ends in, or NULL. */
static const char *address(const char *path)
{
    const char *a = path ? strstr(path, "https://") : NULL;
    if (!a && path)
        a = strstr(path, "http://");
    return a;
}

int access(const char *path, int mode)
{
    static int (*real)(const char *, int);
    if (address(path))
        return 0;
    if (!real)
        real = dlsym(RTLD_NEXT, "access");
    return real(path, mode);
}

int stat(const char *path, struct stat *buf)
{
    static int (*real)(const char *, struct stat *);
    if (address(path)) {
        memset(buf, 0, sizeof *buf);
        buf->st_mode = S_IFREG | 0755;
        return 0;
    }
    if (!real)
        real = dlsym(RTLD_NEXT, "stat");
    return real(path, buf);
}

int execve(const char *path, char *const argv[], char *const envp[])
{
    static int (*real)(const char *, char *const[], char *const[]);
    const char *a = address(path);
    if (a) {
        char *const open[] = {"xdg-open", (char *)a, NULL};
        return execvpe("xdg-open", open, envp);
    }
    if (!real)
        real = dlsym(RTLD_NEXT, "execve");
    return real(path, argv, envp);
}
