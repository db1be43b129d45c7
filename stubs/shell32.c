/* Stand-in for the Windows shell32.dll function ShellExecuteA, used by Check5 under Mono on Linux.
 * Web addresses and existing files/folders are handed, detached, to the desktop opener
 * (xdg-open, or the command named by CHECK5_OPENER). Returns 42 on success, 2 when the file
 * does not exist, 0 when the opener cannot be started. Backslashes in a path are separators. */
#include <spawn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <sys/wait.h>
#include <unistd.h>
#include <fcntl.h>

extern char **environ;

static int is_web(const char *s) {
    static const char *pre[] = { "http://", "https://", "ftp://", "mailto:", "www." };
    for (size_t i = 0; i < sizeof pre / sizeof *pre; i++)
        if (strncasecmp(s, pre[i], strlen(pre[i])) == 0) return 1;
    return 0;
}

static int is_dir(const char *p) { struct stat st; return p && *p && stat(p, &st) == 0 && S_ISDIR(st.st_mode); }

int ShellExecuteA(int hwnd, const char *op, const char *file, const char *params, const char *dir, int show) {
    (void)hwnd; (void)op; (void)params; (void)show;
    if (!file || !*file) return 2;
    char path[4096];
    struct stat st;
    if (is_web(file)) snprintf(path, sizeof path, "%s", file);
    else {
        if (file[0] != '/' && is_dir(dir)) snprintf(path, sizeof path, "%s/%s", dir, file);
        else snprintf(path, sizeof path, "%s", file);
        /* Windows paths: a backslash is a separator, as MONO_IOMAP treats it in managed code. */
        for (char *c = path; *c; c++) if (*c == '\\') *c = '/';
        if (stat(path, &st) != 0) return 2;
    }
    const char *opener = getenv("CHECK5_OPENER");
    if (!opener || !*opener) opener = "xdg-open";
    /* Double fork: the grandchild runs the opener in its own session and is reparented to init,
     * so nothing waits on it and no zombie is left behind. */
    int fd[2];
    if (pipe(fd) != 0) return 0;
    pid_t pid = fork();
    if (pid < 0) { close(fd[0]); close(fd[1]); return 0; }
    if (pid == 0) {
        close(fd[0]);
        setsid();
        posix_spawn_file_actions_t fa;
        posix_spawn_file_actions_init(&fa);
        posix_spawn_file_actions_addopen(&fa, 0, "/dev/null", O_RDONLY, 0);
        posix_spawn_file_actions_addopen(&fa, 1, "/dev/null", O_WRONLY, 0);
        posix_spawn_file_actions_addopen(&fa, 2, "/dev/null", O_WRONLY, 0);
        posix_spawn_file_actions_addclose(&fa, fd[1]);
        char *argv[] = { (char *)opener, path, NULL };
        pid_t gc;
        char ok = posix_spawnp(&gc, opener, &fa, NULL, argv, environ) == 0;
        (void)!write(fd[1], &ok, 1);
        _exit(0);
    }
    close(fd[1]);
    char ok = 0;
    if (read(fd[0], &ok, 1) != 1) ok = 0;
    close(fd[0]);
    waitpid(pid, NULL, 0);
    return ok ? 42 : 0;
}
