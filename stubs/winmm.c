/*
 * Stand-in for winmm.dll, Windows' sound device API, built as libwinmm.so so that the program
 * runs off Windows. It makes no sound: it keeps the table of the MCI devices that the program
 * opens, with their mode and the clock of their position, and the wave-out volume. Only the three
 * entry points that the program declares are here. Each call and its result go to standard error.
 */
#include <stdio.h>
#include <string.h>
#include <time.h>

#define MCIERR_UNRECOGNIZED_COMMAND 261
#define MCIERR_INVALID_DEVICE_NAME 263
#define MCIERR_DEVICE_OPEN 265
#define MCIERR_FILE_NOT_FOUND 275
#define MCIERR_PARAM_OVERFLOW 299
#define MAX_DEVICES 64
#define MAX_TOKENS 16

enum mode { STOPPED, PLAYING, PAUSED };

struct device {
    int open;
    char alias[256];
    double length;   /* seconds; below zero when unknown */
    double position; /* seconds played before started */
    double started;  /* clock when play or resume began */
    enum mode mode;
};

static struct device devices[MAX_DEVICES];
static unsigned int wave_volume = 0xFFFFFFFFu;

static double now(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec + ts.tv_nsec / 1e9;
}

static unsigned int le32(const unsigned char *p)
{
    return p[0] | p[1] << 8 | p[2] << 16 | (unsigned int)p[3] << 24;
}

/* Reads the length of a RIFF/WAVE file from its header; -1 for other files, -2 if unreadable. */
static double sound_length(const char *path)
{
    unsigned char head[12], chunk[8], fmt[12];
    unsigned int byte_rate = 0, size;
    double length = -1;
    FILE *f = fopen(path, "rb");
    if (!f)
        return -2;
    if (fread(head, 1, 12, f) == 12 && !memcmp(head, "RIFF", 4) && !memcmp(head + 8, "WAVE", 4)) {
        while (fread(chunk, 1, 8, f) == 8) {
            size = le32(chunk + 4);
            if (!memcmp(chunk, "fmt ", 4) && size >= 12 && fread(fmt, 1, 12, f) == 12) {
                byte_rate = le32(fmt + 8);
                size -= 12;
            } else if (!memcmp(chunk, "data", 4)) {
                if (byte_rate)
                    length = (double)size / byte_rate;
                break;
            }
            if (fseek(f, size + (size & 1), SEEK_CUR))
                break;
        }
    }
    fclose(f);
    return length;
}

/* Splits a command into words; a quoted part is one word. Returns the number of words. */
static int split(char *text, char **words)
{
    int n = 0;
    while (*text && n < MAX_TOKENS) {
        while (*text == ' ')
            text++;
        if (!*text)
            break;
        if (*text == '"') {
            words[n++] = ++text;
            while (*text && *text != '"')
                text++;
        } else {
            words[n++] = text;
            while (*text && *text != ' ')
                text++;
        }
        if (*text)
            *text++ = '\0';
    }
    return n;
}

static struct device *find(const char *alias)
{
    for (int i = 0; i < MAX_DEVICES; i++)
        if (devices[i].open && !strcmp(devices[i].alias, alias))
            return &devices[i];
    return NULL;
}

/* A playing device whose known length has run out has stopped at its end. */
static void update(struct device *d)
{
    if (d->mode == PLAYING && d->length >= 0 && d->position + now() - d->started >= d->length) {
        d->position = d->length;
        d->mode = STOPPED;
    }
}

static int open_device(char **words, int n)
{
    const char *alias = NULL;
    struct device *d = NULL;
    for (int i = 2; i + 1 < n; i++)
        if (!strcmp(words[i], "alias"))
            alias = words[i + 1];
    if (!alias || strlen(alias) >= sizeof d->alias)
        return MCIERR_UNRECOGNIZED_COMMAND;
    if (find(alias))
        return MCIERR_DEVICE_OPEN;
    double length = sound_length(words[1]);
    if (length == -2)
        return MCIERR_FILE_NOT_FOUND;
    for (int i = 0; i < MAX_DEVICES && !d; i++)
        if (!devices[i].open)
            d = &devices[i];
    if (!d)
        return MCIERR_DEVICE_OPEN;
    memset(d, 0, sizeof *d);
    d->open = 1;
    strcpy(d->alias, alias);
    d->length = length;
    return 0;
}

static int command(char *text, char *reply, int reply_length)
{
    char *words[MAX_TOKENS];
    int n = split(text, words);
    if (n < 2)
        return MCIERR_UNRECOGNIZED_COMMAND;
    if (!strcmp(words[0], "open"))
        return open_device(words, n);
    struct device *d = find(words[1]);
    if (!d)
        return MCIERR_INVALID_DEVICE_NAME;
    update(d);
    if (!strcmp(words[0], "set") && n == 5 && !strcmp(words[2], "time")
        && !strcmp(words[3], "format") && !strcmp(words[4], "seconds"))
        return 0;
    if (!strcmp(words[0], "play")) {
        if (d->mode == PLAYING)
            return 0;
        if (d->length >= 0 && d->position >= d->length)
            d->position = 0;
        d->started = now();
        d->mode = PLAYING;
        return 0;
    }
    if (!strcmp(words[0], "pause") || !strcmp(words[0], "stop")) {
        if (d->mode == PLAYING)
            d->position += now() - d->started;
        if (d->mode != STOPPED)
            d->mode = strcmp(words[0], "stop") ? PAUSED : STOPPED;
        return 0;
    }
    if (!strcmp(words[0], "resume")) {
        if (d->mode == PAUSED) {
            d->started = now();
            d->mode = PLAYING;
        }
        return 0;
    }
    if (!strcmp(words[0], "close")) {
        d->open = 0;
        return 0;
    }
    if (!strcmp(words[0], "status") && n == 3 && !strcmp(words[2], "mode")) {
        const char *word = d->mode == PLAYING ? "playing" : d->mode == PAUSED ? "paused" : "stopped";
        if (!reply || reply_length <= (int)strlen(word))
            return MCIERR_PARAM_OVERFLOW;
        strcpy(reply, word);
        return 0;
    }
    return MCIERR_UNRECOGNIZED_COMMAND;
}

int mciSendStringA(const char *lpszCommand, char *lpszReturnString, int cchReturn, int hwndCallback)
{
    char text[1024];
    (void)hwndCallback;
    snprintf(text, sizeof text, "%s", lpszCommand ? lpszCommand : "");
    int result = command(text, lpszReturnString, cchReturn);
    int status = !result && !strncmp(text, "status", 6);
    fprintf(stderr, "winmm: %s -> %d%s%s\n", lpszCommand ? lpszCommand : "", result,
            status ? " " : "", status ? lpszReturnString : "");
    return result;
}

int waveOutSetVolume(int uDeviceID, unsigned int dwVolume)
{
    wave_volume = dwVolume;
    fprintf(stderr, "winmm: waveOutSetVolume %d %08X -> 0\n", uDeviceID, wave_volume);
    return 0;
}

int waveOutGetVolume(void *hwo, unsigned int *pdwVolume)
{
    (void)hwo;
    *pdwVolume = wave_volume;
    fprintf(stderr, "winmm: waveOutGetVolume %08X -> 0\n", wave_volume);
    return 0;
}
