/* Stand-in for the Windows shell32 functions that Communication.vb declares (FindExecutableA,
 * ShellExecuteA, used by Confirmation in Communication.DetailRemise.vb): a document or address is handed on
 * to the desktop's opener, xdg-open, a program is started itself, and the answers are Windows'
 * (above 32 on success, 2 for a missing file, 31 when nothing can open it). '\' in paths is read
 * as '/'. Built into libshell32.so beside the program and mapped in its App.config. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <unistd.h>
#include <sys/stat.h>
#include <sys/wait.h>

#define SE_ERR_FNF 2
#define SE_ERR_OOM 8
#define SE_ERR_NOASSOC 31
#define SE_SUCCESS 42

static char *unix_path(const char *path)
{
    char *copy = strdup(path ? path : ""), *p;
    for (p = copy; *p; p++)
        if (*p == '\\') *p = '/';
    return copy;
}

static int is_address(const char *file)
{
    return strstr(file, "://") != NULL || strncasecmp(file, "mailto:", 7) == 0;
}

static int is_program(const char *file)
{
    struct stat st;
    return stat(file, &st) == 0 && S_ISREG(st.st_mode) && access(file, X_OK) == 0;
}

/* Full path of xdg-open found along PATH, in result; 0 when there is none. */
static int find_opener(char *result, size_t size)
{
    const char *path = getenv("PATH");
    char *dirs = strdup(path ? path : "/usr/bin:/bin"), *dir, *rest = dirs;
    int found = 0;
    while (!found && (dir = strtok_r(rest, ":", &rest)) != NULL) {
        snprintf(result, size, "%s/xdg-open", dir);
        found = is_program(result);
    }
    free(dirs);
    return found;
}

/* lpFile relative to lpDirectory when it is not absolute. */
static char *locate(const char *file, const char *directory)
{
    char *name = unix_path(file), *dir = unix_path(directory), *full;
    if (name[0] == '/' || dir[0] == 0) {
        free(dir);
        return name;
    }
    full = malloc(strlen(dir) + strlen(name) + 2);
    sprintf(full, "%s/%s", dir, name);
    free(name);
    free(dir);
    return full;
}

/* Writes the program that opens lpFile into lpResult (the caller's buffer): the file itself
 * when it is a program, else the opener. */
int FindExecutableA(const char *file, const char *directory, char *result)
{
    char opener[4096];
    char *name = locate(file, directory);
    int code = SE_SUCCESS;
    if (access(name, F_OK) != 0)
        code = SE_ERR_FNF;
    else if (is_program(name))
        strcpy(opener, name);
    else if (!find_opener(opener, sizeof opener))
        code = SE_ERR_NOASSOC;
    if (code == SE_SUCCESS) strcpy(result, opener);
    else result[0] = 0;
    free(name);
    return code;
}

/* Splits a Windows command line into arguments: blanks separate them, double quotes group. */
static int split(char *line, char **argv, int max)
{
    char *p = line, *out;
    int argc = 0;
    while (*p && argc < max) {
        int quoted = 0;
        while (*p == ' ' || *p == '\t') p++;
        if (!*p) break;
        argv[argc++] = out = p;
        while (*p && (quoted || (*p != ' ' && *p != '\t'))) {
            if (*p == '"') quoted = !quoted;
            else *out++ = *p;
            p++;
        }
        if (*p) p++;
        *out = 0;
    }
    return argc;
}

int ShellExecuteA(int hwnd, const char *operation, const char *file, const char *parameters,
                  const char *directory, int show)
{
    char opener[4096];
    char *argv[66], *name, *dir = unix_path(directory), *line = strdup(parameters ? parameters : "");
    int argc = 0;
    pid_t child;
    if (operation && *operation && strcasecmp(operation, "open") != 0) {
        free(dir);
        free(line);
        return SE_ERR_NOASSOC;
    }
    name = is_address(file ? file : "") ? strdup(file) : locate(file, directory);
    if (!is_address(name) && access(name, F_OK) != 0) {
        free(name);
        free(dir);
        free(line);
        return SE_ERR_FNF;
    }
    if (is_program(name)) {
        argv[argc++] = name;
        argc += split(line, argv + argc, 64);
    } else if (find_opener(opener, sizeof opener)) {
        argv[argc++] = opener;
        argv[argc++] = name;
    } else {
        free(name);
        free(dir);
        free(line);
        return SE_ERR_NOASSOC;
    }
    argv[argc] = NULL;
    /* The program runs in a grandchild, so that nothing is left to wait for. */
    child = fork();
    if (child == 0) {
        if (fork() == 0) {
            if (dir[0]) (void)chdir(dir);
            execv(argv[0], argv);
            _exit(127);
        }
        _exit(0);
    }
    if (child > 0) waitpid(child, NULL, 0);
    free(name);
    free(dir);
    free(line);
    return child > 0 ? SE_SUCCESS : SE_ERR_OOM;
}
