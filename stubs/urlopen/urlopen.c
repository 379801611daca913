/* Stand-in for the part of Mono's Process.Start that opens a URL with UseShellExecute.
 * Mono 6.8 finds xdg-open but gives up before running it, so a URL never reaches the browser.
 * Loaded with LD_PRELOAD, this makes a program path that holds a URL ("<dir>/https://...") look
 * executable and runs xdg-open (the browser stand-in on PATH) with the URL in its place. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <string.h>
#include <unistd.h>
#include <sys/stat.h>

static const char *url_in(const char *path)
{
    const char *scheme = path ? strstr(path, "://") : NULL;
    if (!scheme) return NULL;
    while (scheme > path && scheme[-1] != '/') scheme--;
    return scheme;
}

int access(const char *path, int mode)
{
    static int (*real)(const char *, int);
    if (!real) real = dlsym(RTLD_NEXT, "access");
    return url_in(path) ? 0 : real(path, mode);
}

int stat(const char *path, struct stat *buf)
{
    static int (*real)(const char *, struct stat *);
    if (!real) real = dlsym(RTLD_NEXT, "stat");
    return real(url_in(path) ? "/bin/sh" : path, buf);
}

int execve(const char *path, char *const argv[], char *const envp[])
{
    static int (*real)(const char *, char *const[], char *const[]);
    if (!real) real = dlsym(RTLD_NEXT, "execve");
    const char *url = url_in(path);
    if (url) {
        char *args[] = { "xdg-open", (char *)url, NULL };
        return execvpe("xdg-open", args, envp);
    }
    return real(path, argv, envp);
}
