/* Stand-in for winmm.dll's mciSendStringA: there is no sound device here, so this does the
   waveaudio device's part for the commands the recorder sends, keeping the recorded time and
   saving that much silence in the format last set. Mono loads it as libwinmm.so. */
#include <stdio.h>
#include <string.h>
#include <time.h>

#define MCIERR_UNRECOGNIZED_KEYWORD 259
#define MCIERR_UNRECOGNIZED_COMMAND 261
#define MCIERR_INVALID_DEVICE_NAME 263
#define MCIERR_FILE_NOT_SAVED 286
#define MCIERR_DUPLICATE_ALIAS 289
#define MCIERR_OUT_OF_MEMORY 264
#define DEVICES 8

struct device {
    char alias[64];
    int open, recording;
    long rate, channels, bits, align, bytes_per_sec;
    double recorded_ms, started_ms;
};

static struct device devices[DEVICES];

static double now_ms(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec * 1000.0 + t.tv_nsec / 1e6;
}

static double position_ms(const struct device *d)
{
    return d->recorded_ms + (d->recording ? now_ms() - d->started_ms : 0);
}

static struct device *find(const char *alias)
{
    for (int i = 0; i < DEVICES; i++)
        if (devices[i].open && strcmp(devices[i].alias, alias) == 0)
            return &devices[i];
    return NULL;
}

static void put(FILE *f, unsigned long value, int bytes)
{
    for (int i = 0; i < bytes; i++)
        fputc((int)((value >> (8 * i)) & 0xff), f);
}

static int open_device(const char *alias)
{
    if (find(alias))
        return MCIERR_DUPLICATE_ALIAS;
    for (int i = 0; i < DEVICES; i++) {
        struct device *d = &devices[i];
        if (!d->open) {
            /* A new waveaudio device starts at 11025 Hz, 8-bit mono PCM. */
            struct device fresh = { "", 1, 0, 11025, 1, 8, 1, 11025, 0, 0 };
            *d = fresh;
            snprintf(d->alias, sizeof d->alias, "%s", alias);
            return 0;
        }
    }
    return MCIERR_OUT_OF_MEMORY;
}

static int set_format(struct device *d, const char *args)
{
    char key[32];
    long value;
    int used;
    while (sscanf(args, "%31s %ld %n", key, &value, &used) == 2) {
        if (strcmp(key, "samplespersec") == 0) d->rate = value;
        else if (strcmp(key, "channels") == 0) d->channels = value;
        else if (strcmp(key, "bitspersample") == 0) d->bits = value;
        else if (strcmp(key, "alignment") == 0) d->align = value;
        else if (strcmp(key, "bytespersec") == 0) d->bytes_per_sec = value;
        else return MCIERR_UNRECOGNIZED_KEYWORD;
        args += used;
    }
    return *args ? MCIERR_UNRECOGNIZED_KEYWORD : 0;
}

/* Writes a RIFF WAVE file holding silence for the recorded time, in whole blocks. */
static int save(const struct device *d, const char *args)
{
    char path[1024];
    if (sscanf(args, " \"%1023[^\"]\"", path) != 1 && sscanf(args, "%1023s", path) != 1)
        return MCIERR_FILE_NOT_SAVED;
    unsigned long data = (unsigned long)(position_ms(d) * d->bytes_per_sec / 1000) / d->align * d->align;
    FILE *f = fopen(path, "wb");
    if (!f)
        return MCIERR_FILE_NOT_SAVED;
    fputs("RIFF", f); put(f, 36 + data, 4); fputs("WAVEfmt ", f);
    put(f, 16, 4); put(f, 1, 2); put(f, d->channels, 2); put(f, d->rate, 4);
    put(f, d->bytes_per_sec, 4); put(f, d->align, 2); put(f, d->bits, 2);
    fputs("data", f); put(f, data, 4);
    /* 8-bit samples are unsigned, so their silence is 128. */
    for (unsigned long i = 0; i < data; i++)
        fputc(d->bits == 8 ? 128 : 0, f);
    return fclose(f) == 0 ? 0 : MCIERR_FILE_NOT_SAVED;
}

int mciSendStringA(const char *command, char *ret, int retLength, int callback)
{
    char verb[16], alias[64], rest[16];
    int used = 0;
    (void)callback;
    if (sscanf(command, "open new type waveaudio alias %63s %n", alias, &used) == 1 && !command[used])
        return open_device(alias);
    if (sscanf(command, "%15s %63s %n", verb, alias, &used) != 2)
        return MCIERR_UNRECOGNIZED_COMMAND;
    struct device *d = find(alias);
    const char *args = command + used;
    if (!d)
        return MCIERR_INVALID_DEVICE_NAME;
    if (strcmp(verb, "set") == 0)
        return set_format(d, args);
    if (strcmp(verb, "save") == 0)
        return save(d, args);
    if (strcmp(verb, "status") == 0) {
        if (sscanf(args, "%15s", rest) != 1 || strcmp(rest, "position") != 0)
            return MCIERR_UNRECOGNIZED_KEYWORD;
        if (ret && retLength > 0)
            snprintf(ret, (size_t)retLength, "%ld", (long)position_ms(d));
        return 0;
    }
    if (*args)
        return MCIERR_UNRECOGNIZED_KEYWORD;
    if (strcmp(verb, "record") == 0) {
        if (!d->recording) {
            d->started_ms = now_ms();
            d->recording = 1;
        }
    } else if (strcmp(verb, "pause") == 0) {
        d->recorded_ms = position_ms(d);
        d->recording = 0;
    } else if (strcmp(verb, "close") == 0) {
        d->open = 0;
    } else {
        return MCIERR_UNRECOGNIZED_COMMAND;
    }
    return 0;
}
