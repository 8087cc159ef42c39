/* Stand-in for winmm.dll's mciSendString, for Linux only: built as libwinmm.so beside
   norremex.exe, where Mono finds it. It takes the commands PlaySoundClass sends,
   open "<file>" alias <name>, play <name> and close <name>, and hands the file to sox's play. */
#include <signal.h>
#include <spawn.h>
#include <stdio.h>
#include <string.h>
#include <unistd.h>

#define MCIERR_UNRECOGNIZED_COMMAND 261
#define MCIERR_INVALID_DEVICE_NAME 263
#define MCIERR_FILE_NOT_FOUND 275
#define MCIERR_DUPLICATE_ALIAS 289
#define MCIERR_OUT_OF_MEMORY 8

extern char **environ;

static struct device { char alias[256]; char file[4096]; pid_t player; } devices[16];

/* An empty alias finds a free slot. */
static struct device *find(const char *alias)
{
    for (int i = 0; i < 16; i++)
        if (strcmp(devices[i].alias, alias) == 0)
            return &devices[i];
    return NULL;
}

int mciSendString(const char *command, char *ret, unsigned retlen, void *callback)
{
    char file[4096], alias[256];
    struct device *d;

    if (sscanf(command, "open \"%4095[^\"]\" alias %255s", file, alias) == 2) {
        if (access(file, R_OK) != 0)
            return MCIERR_FILE_NOT_FOUND;
        if (find(alias))
            return MCIERR_DUPLICATE_ALIAS;
        if (!(d = find("")))
            return MCIERR_OUT_OF_MEMORY;
        strcpy(d->alias, alias);
        strcpy(d->file, file);
        d->player = 0;
        return 0;
    }
    if (sscanf(command, "play %255s", alias) == 1) {
        char *argv[] = { "play", "-q", NULL, NULL };
        if (!(d = find(alias)))
            return MCIERR_INVALID_DEVICE_NAME;
        argv[2] = d->file;
        return posix_spawnp(&d->player, "play", NULL, NULL, argv, environ) == 0 ? 0 : MCIERR_FILE_NOT_FOUND;
    }
    if (sscanf(command, "close %255s", alias) == 1) {
        if (!(d = find(alias)))
            return MCIERR_INVALID_DEVICE_NAME;
        if (d->player > 0)
            kill(d->player, SIGTERM);
        memset(d, 0, sizeof *d);
        return 0;
    }
    return MCIERR_UNRECOGNIZED_COMMAND;
}
