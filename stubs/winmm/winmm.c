/* Stand-in for Windows' MCI string interface (winmm.dll), which does not exist here.
 * It knows only the commands that Form1 sends, each naming the device by its quoted file path:
 * open, close, play, pause, resume, seek ... to MS, set ... speed N, setaudio ... volume to N and
 * status ... length|position|mode. No sound is made, so the volume is only accepted: while a
 * device plays, its position advances with a monotonic clock at speed/1000 of real time and stops
 * at the end of the file. The length is that of the file itself, read with libmpg123. As with MCI's
 * ANSI entry point, the reply buffer is written only when a command succeeds. */
#include <mpg123.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

enum { MCI_OK = 0, MCIERR_UNRECOGNIZED_COMMAND = 261, MCIERR_INVALID_DEVICE_NAME = 263,
       MCIERR_FILE_NOT_FOUND = 275, MCIERR_MISSING_PARAMETER = 273 };
enum mode { STOPPED, PLAYING, PAUSED };

struct device {
    char *path;
    long length;   /* milliseconds */
    double base;   /* position in milliseconds when the clock was last read */
    double since;  /* monotonic time of that reading, in milliseconds */
    enum mode mode;
    long speed;    /* thousandths of normal speed */
    struct device *next;
};

static struct device *devices;

static double now(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec * 1000.0 + ts.tv_nsec / 1e6;
}

/* Brings the position up to now; a device that reaches the end stops there. */
static void advance(struct device *d)
{
    double t = now();
    if (d->mode == PLAYING) {
        d->base += (t - d->since) * d->speed / 1000.0;
        if (d->base >= d->length) {
            d->base = d->length;
            d->mode = STOPPED;
        }
    }
    d->since = t;
}

static long file_length(const char *path)
{
    mpg123_handle *mh = mpg123_new(NULL, NULL);
    long rate = 0, ms = -1;
    int channels, encoding;
    off_t samples;
    if (mh == NULL)
        return -1;
    if (mpg123_open(mh, path) == MPG123_OK && mpg123_scan(mh) == MPG123_OK
        && mpg123_getformat(mh, &rate, &channels, &encoding) == MPG123_OK && rate > 0
        && (samples = mpg123_length(mh)) >= 0)
        ms = (long)(samples * 1000 / rate);
    mpg123_close(mh);
    mpg123_delete(mh);
    return ms;
}

static struct device **find(const char *path)
{
    struct device **p = &devices;
    while (*p != NULL && strcmp((*p)->path, path) != 0)
        p = &(*p)->next;
    return p;
}

static int open_device(const char *path)
{
    struct device *d;
    long length;
    if (*find(path) != NULL)
        return MCI_OK;
    if ((length = file_length(path)) < 0)
        return MCIERR_FILE_NOT_FOUND;
    d = calloc(1, sizeof *d);
    d->path = strdup(path);
    d->length = length;
    d->speed = 1000;
    d->next = devices;
    devices = d;
    return MCI_OK;
}

static int status(struct device *d, const char *item, char *reply, int replyLength)
{
    if (strcmp(item, "length") == 0)
        snprintf(reply, replyLength, "%ld", d->length);
    else if (strcmp(item, "position") == 0)
        snprintf(reply, replyLength, "%ld", (long)d->base);
    else if (strcmp(item, "mode") == 0)
        snprintf(reply, replyLength, "%s", d->mode == PLAYING ? "playing" : d->mode == PAUSED ? "paused" : "stopped");
    else
        return MCIERR_UNRECOGNIZED_COMMAND;
    return MCI_OK;
}

static int send(const char *command, char *reply, int replyLength)
{
    char verb[16], path[4096], word[16];
    const char *p, *q, *rest;
    struct device **slot, *d;
    long n;
    if (command == NULL || sscanf(command, "%15s", verb) != 1)
        return MCIERR_UNRECOGNIZED_COMMAND;
    if ((p = strchr(command, '"')) == NULL || (q = strchr(p + 1, '"')) == NULL
        || (size_t)(q - p - 1) >= sizeof path)
        return MCIERR_MISSING_PARAMETER;
    memcpy(path, p + 1, q - p - 1);
    path[q - p - 1] = '\0';
    rest = q + 1;

    if (strcmp(verb, "open") == 0)
        return open_device(path);
    slot = find(path);
    if ((d = *slot) == NULL)
        return MCIERR_INVALID_DEVICE_NAME;
    advance(d);
    if (strcmp(verb, "close") == 0) {
        *slot = d->next;
        free(d->path);
        free(d);
    } else if (strcmp(verb, "play") == 0) {
        if (d->base < d->length)
            d->mode = PLAYING;
    } else if (strcmp(verb, "pause") == 0) {
        if (d->mode == PLAYING)
            d->mode = PAUSED;
    } else if (strcmp(verb, "resume") == 0) {
        if (d->mode == PAUSED)
            d->mode = PLAYING;
    } else if (strcmp(verb, "seek") == 0 && sscanf(rest, " to %ld", &n) == 1) {
        d->base = n < 0 ? 0 : n > d->length ? d->length : n;
        d->mode = STOPPED;
    } else if (strcmp(verb, "set") == 0 && sscanf(rest, " speed %ld", &n) == 1) {
        d->speed = n;
    } else if (strcmp(verb, "setaudio") == 0 && sscanf(rest, " volume to %ld", &n) == 1) {
        /* accepted: there is no sound to set it on */
    } else if (strcmp(verb, "status") == 0 && sscanf(rest, "%15s", word) == 1) {
        return status(d, word, reply, replyLength);
    } else {
        return MCIERR_UNRECOGNIZED_COMMAND;
    }
    return MCI_OK;
}

int mciSendStringA(const char *command, char *reply, int replyLength, int callback)
{
    char text[32] = "";
    int error = send(command, text, sizeof text);
    (void)callback;
    if (error == MCI_OK && reply != NULL && replyLength > 0)
        snprintf(reply, replyLength, "%s", text);
    return error;
}

/* MCI's own form answers TRUE when the command succeeded. */
int mciExecute(const char *command)
{
    return mciSendStringA(command, NULL, 0, 0) == MCI_OK;
}
