/* Stand-in for the sound card (winmm.dll's wave functions that NAudio calls), built as libwinmm.so beside
   the exe, where Mono finds it for DllImport("winmm.dll"). The input devices are the WAV files that the
   environment variable WATCHMAN_AUDIO_INPUTS names, separated by ';'; each device is named after its file,
   reports the file's format and, from waveInStart on, delivers the file's samples in real time once, then
   silence. The one output device takes any PCM format and plays each buffer for its duration, to no speaker.
   Only function callbacks (CALLBACK_FUNCTION) are supported. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <stdint.h>
#include <pthread.h>
#include <time.h>
#include <unistd.h>

typedef struct {
    unsigned short wMid, wPid;
    unsigned int vDriverVersion;
    char szPname[32]; /* Mono marshals the name as 8-bit characters */
    unsigned int dwFormats;
    unsigned short wChannels, wReserved1;
} WAVEINCAPS;

typedef struct {
    unsigned short wFormatTag, nChannels;
    unsigned int nSamplesPerSec, nAvgBytesPerSec;
    unsigned short nBlockAlign, wBitsPerSample, cbSize;
} WAVEFORMATEX;

typedef struct WAVEHDR {
    unsigned char *lpData;
    unsigned int dwBufferLength, dwBytesRecorded;
    uintptr_t dwUser;
    unsigned int dwFlags, dwLoops;
    struct WAVEHDR *lpNext;
    uintptr_t reserved;
} WAVEHDR;

typedef void (*WAVECALLBACK)(void *h, unsigned int msg, uintptr_t instance, WAVEHDR *hdr, uintptr_t reserved);

enum { WHDR_DONE = 1, WHDR_PREPARED = 2, WHDR_INQUEUE = 0x10 };
enum { MMSYSERR_BADDEVICEID = 2, MMSYSERR_INVALHANDLE = 5, MMSYSERR_INVALFLAG = 10, WAVERR_BADFORMAT = 32,
       WAVERR_STILLPLAYING = 33, WAVERR_UNPREPARED = 34 };
enum { WOM_OPEN = 0x3BB, WOM_CLOSE, WOM_DONE, WIM_OPEN, WIM_CLOSE, WIM_DATA };
#define CALLBACK_TYPEMASK 0x70000
#define CALLBACK_FUNCTION 0x30000

/* The n-th path of WATCHMAN_AUDIO_INPUTS into buf; returns the number of paths. */
static int device_path(int n, char *buf, size_t size) {
    const char *list = getenv("WATCHMAN_AUDIO_INPUTS");
    int count = 0;
    if (!list) return 0;
    while (*list) {
        const char *end = strchr(list, ';');
        size_t len = end ? (size_t)(end - list) : strlen(list);
        if (len > 0) {
            if (count == n && buf) {
                if (len >= size) len = size - 1;
                memcpy(buf, list, len);
                buf[len] = 0;
            }
            count++;
        }
        if (!end) break;
        list = end + 1;
    }
    return count;
}

/* Reads device n's WAV file: its format into fmt and, if data is given, its samples (malloc'd) and their length. */
static int read_wav(int n, WAVEFORMATEX *fmt, unsigned char **data, size_t *len) {
    char path[1024], id[4];
    unsigned int size;
    int found = 0;
    FILE *f;
    if (n < 0 || n >= device_path(-1, NULL, 0)) return 0;
    device_path(n, path, sizeof path);
    if (!(f = fopen(path, "rb"))) return 0;
    memset(fmt, 0, sizeof *fmt);
    if (fread(id, 1, 4, f) != 4 || memcmp(id, "RIFF", 4) || fseek(f, 12, SEEK_SET)) { fclose(f); return 0; }
    while (fread(id, 1, 4, f) == 4 && fread(&size, 4, 1, f) == 1) {
        long next = ftell(f) + size + (size & 1);
        if (!memcmp(id, "fmt ", 4)) {
            if (fread(fmt, 1, 16, f) == 16) found |= 1;
        } else if (!memcmp(id, "data", 4)) {
            found |= 2;
            if (data) {
                *data = malloc(size ? size : 1);
                *len = fread(*data, 1, size, f);
            }
            break;
        }
        if (fseek(f, next, SEEK_SET)) break;
    }
    fclose(f);
    if (found == 3 && fmt->wFormatTag == 1) return 1;
    if (data && (found & 2)) free(*data);
    return 0;
}

unsigned int waveInGetNumDevs(void) { return (unsigned int)device_path(-1, NULL, 0); }

unsigned int waveInGetDevCaps(size_t id, WAVEINCAPS *caps, unsigned int size) {
    static const unsigned int rates[] = { 11025, 22050, 44100, 48000, 96000 };
    char path[1024];
    const char *name;
    WAVEFORMATEX fmt;
    int r;
    if ((int)id >= device_path(-1, NULL, 0)) return MMSYSERR_BADDEVICEID;
    device_path((int)id, path, sizeof path);
    name = strrchr(path, '/') ? strrchr(path, '/') + 1 : path;
    memset(caps, 0, sizeof *caps);
    strncpy(caps->szPname, name, sizeof caps->szPname - 1);
    if (read_wav((int)id, &fmt, NULL, NULL)) {
        /* WAVE_FORMAT_1M08 .. WAVE_FORMAT_96S16: four flags (mono 8, stereo 8, mono 16, stereo 16) per rate */
        for (r = 0; r < 5; r++)
            if (fmt.nSamplesPerSec == rates[r] && fmt.nChannels <= 2 && (fmt.wBitsPerSample == 8 || fmt.wBitsPerSample == 16))
                caps->dwFormats = 1u << (r * 4 + (fmt.wBitsPerSample == 16) * 2 + (fmt.nChannels == 2));
        caps->wChannels = fmt.nChannels;
    }
    return 0;
}

unsigned int waveOutGetNumDevs(void) { return 1; }

/* An open device: a queue of buffers that a thread fills (input) or plays (output) in real time. */
typedef struct {
    int out, running, paused;
    WAVECALLBACK callback;
    uintptr_t instance;
    unsigned char *data; /* input: the file's samples */
    size_t len, done;    /* input: bytes captured since waveInStart */
    unsigned int avg, align;
    struct timespec t0;
    WAVEHDR *head;
    pthread_mutex_t lock;
    pthread_t thread;
} DEVICE;

static double seconds_since(struct timespec *t0) {
    struct timespec now;
    clock_gettime(CLOCK_MONOTONIC, &now);
    return (now.tv_sec - t0->tv_sec) + (now.tv_nsec - t0->tv_nsec) / 1e9;
}

/* Takes the first queued buffer, with n bytes of the input (file samples, then silence) when recording. */
static WAVEHDR *take(DEVICE *d, size_t n) {
    WAVEHDR *h = d->head;
    d->head = h->lpNext;
    if (!d->out) {
        size_t from = d->done < d->len ? d->len - d->done : 0;
        if (from > n) from = n;
        memcpy(h->lpData, d->data + d->done, from);
        memset(h->lpData + from, 0, n - from);
        h->dwBytesRecorded = (unsigned int)n;
        d->done += n;
    }
    h->dwFlags = (h->dwFlags & ~WHDR_INQUEUE) | WHDR_DONE;
    return h;
}

/* Bytes the input has captured by now and not yet handed out. */
static size_t due(DEVICE *d) {
    size_t total = (size_t)(seconds_since(&d->t0) * d->avg);
    total -= total % d->align;
    return total > d->done ? total - d->done : 0;
}

static void *run(void *arg) {
    DEVICE *d = arg;
    for (;;) {
        WAVEHDR *h = NULL;
        pthread_mutex_lock(&d->lock);
        if (!d->running) { pthread_mutex_unlock(&d->lock); return NULL; }
        if (d->out) {
            /* the first queued buffer has played once its duration has passed */
            if (d->head && !d->paused && seconds_since(&d->t0) >= (double)d->head->dwBufferLength / d->avg) {
                h = take(d, 0);
                clock_gettime(CLOCK_MONOTONIC, &d->t0);
            } else if (!d->head || d->paused) clock_gettime(CLOCK_MONOTONIC, &d->t0);
        } else if (d->head && due(d) >= d->head->dwBufferLength) {
            h = take(d, d->head->dwBufferLength);
        } else if (!d->head) {
            d->done += due(d); /* no buffer queued: those samples are lost */
        }
        pthread_mutex_unlock(&d->lock);
        if (h) d->callback(d, d->out ? WOM_DONE : WIM_DATA, d->instance, h, 0);
        else usleep(5000);
    }
}

static void start(DEVICE *d) {
    pthread_mutex_lock(&d->lock);
    if (!d->running) {
        d->running = 1;
        clock_gettime(CLOCK_MONOTONIC, &d->t0);
        if (d->done) { /* input: the clock goes on from the samples already captured */
            double back = (double)d->done / d->avg;
            d->t0.tv_sec -= (time_t)back;
            d->t0.tv_nsec -= (long)((back - (time_t)back) * 1e9);
            if (d->t0.tv_nsec < 0) { d->t0.tv_nsec += 1000000000; d->t0.tv_sec--; }
        }
        pthread_create(&d->thread, NULL, run, d);
    }
    d->paused = 0;
    pthread_mutex_unlock(&d->lock);
}

/* Stops the thread; with all set, hands back every queued buffer, else (input) the part-filled first one. */
static void halt(DEVICE *d, int all) {
    int was;
    pthread_mutex_lock(&d->lock);
    was = d->running;
    d->running = 0;
    pthread_mutex_unlock(&d->lock);
    if (was) pthread_join(d->thread, NULL);
    while (d->head) {
        size_t n = (!d->out && was) ? due(d) : 0;
        WAVEHDR *h = take(d, n < d->head->dwBufferLength ? n : d->head->dwBufferLength);
        d->callback(d, d->out ? WOM_DONE : WIM_DATA, d->instance, h, 0);
        was = 0;
        if (!all) break;
    }
}

static unsigned int open_device(DEVICE **handle, int out, const WAVEFORMATEX *fmt, WAVECALLBACK callback,
                                uintptr_t instance, unsigned int flags, unsigned char *data, size_t len) {
    DEVICE *d;
    if ((flags & CALLBACK_TYPEMASK) != CALLBACK_FUNCTION) { free(data); return MMSYSERR_INVALFLAG; }
    d = calloc(1, sizeof *d);
    d->out = out;
    d->callback = callback;
    d->instance = instance;
    d->data = data;
    d->len = len;
    d->avg = fmt->nAvgBytesPerSec;
    d->align = fmt->nBlockAlign ? fmt->nBlockAlign : 1;
    pthread_mutex_init(&d->lock, NULL);
    *handle = d;
    callback(d, out ? WOM_OPEN : WIM_OPEN, instance, NULL, 0);
    return 0;
}

unsigned int waveInOpen(DEVICE **handle, size_t id, const WAVEFORMATEX *fmt, WAVECALLBACK callback,
                        uintptr_t instance, unsigned int flags) {
    WAVEFORMATEX dev;
    unsigned char *data = NULL;
    size_t len = 0;
    if ((int)id >= device_path(-1, NULL, 0)) return MMSYSERR_BADDEVICEID;
    if (!read_wav((int)id, &dev, &data, &len)) return MMSYSERR_BADDEVICEID;
    /* the device records only in its own format */
    if (fmt->wFormatTag != 1 || fmt->nChannels != dev.nChannels || fmt->nSamplesPerSec != dev.nSamplesPerSec ||
        fmt->wBitsPerSample != dev.wBitsPerSample) { free(data); return WAVERR_BADFORMAT; }
    return open_device(handle, 0, &dev, callback, instance, flags, data, len);
}

unsigned int waveOutOpen(DEVICE **handle, size_t id, const WAVEFORMATEX *fmt, WAVECALLBACK callback,
                         uintptr_t instance, unsigned int flags) {
    if ((int)id != -1 && id != 0) return MMSYSERR_BADDEVICEID;
    if (fmt->wFormatTag != 1 || !fmt->nAvgBytesPerSec) return WAVERR_BADFORMAT;
    return open_device(handle, 1, fmt, callback, instance, flags, NULL, 0);
}

static unsigned int prepare(DEVICE *d, WAVEHDR *h, unsigned int size) {
    if (!d) return MMSYSERR_INVALHANDLE;
    h->dwFlags |= WHDR_PREPARED;
    return 0;
}

static unsigned int unprepare(DEVICE *d, WAVEHDR *h, unsigned int size) {
    if (!d) return MMSYSERR_INVALHANDLE;
    if (h->dwFlags & WHDR_INQUEUE) return WAVERR_STILLPLAYING;
    h->dwFlags &= ~WHDR_PREPARED;
    return 0;
}

static unsigned int add(DEVICE *d, WAVEHDR *h, unsigned int size) {
    WAVEHDR **p;
    if (!d) return MMSYSERR_INVALHANDLE;
    if (!(h->dwFlags & WHDR_PREPARED)) return WAVERR_UNPREPARED;
    pthread_mutex_lock(&d->lock);
    h->dwFlags = (h->dwFlags & ~WHDR_DONE) | WHDR_INQUEUE;
    h->dwBytesRecorded = 0;
    h->lpNext = NULL;
    for (p = &d->head; *p; p = &(*p)->lpNext) {}
    *p = h;
    pthread_mutex_unlock(&d->lock);
    return 0;
}

static unsigned int close_device(DEVICE *d) {
    if (!d) return MMSYSERR_INVALHANDLE;
    if (d->head) return WAVERR_STILLPLAYING;
    halt(d, 1);
    d->callback(d, d->out ? WOM_CLOSE : WIM_CLOSE, d->instance, NULL, 0);
    pthread_mutex_destroy(&d->lock);
    free(d->data);
    free(d);
    return 0;
}

unsigned int waveInPrepareHeader(DEVICE *d, WAVEHDR *h, unsigned int size) { return prepare(d, h, size); }
unsigned int waveInUnprepareHeader(DEVICE *d, WAVEHDR *h, unsigned int size) { return unprepare(d, h, size); }
unsigned int waveInAddBuffer(DEVICE *d, WAVEHDR *h, unsigned int size) { return add(d, h, size); }
unsigned int waveInStart(DEVICE *d) { if (!d) return MMSYSERR_INVALHANDLE; start(d); return 0; }
unsigned int waveInStop(DEVICE *d) { if (!d) return MMSYSERR_INVALHANDLE; halt(d, 0); return 0; }
unsigned int waveInReset(DEVICE *d) { if (!d) return MMSYSERR_INVALHANDLE; halt(d, 1); return 0; }
unsigned int waveInClose(DEVICE *d) { return close_device(d); }

unsigned int waveOutPrepareHeader(DEVICE *d, WAVEHDR *h, unsigned int size) { return prepare(d, h, size); }
unsigned int waveOutUnprepareHeader(DEVICE *d, WAVEHDR *h, unsigned int size) { return unprepare(d, h, size); }
unsigned int waveOutWrite(DEVICE *d, WAVEHDR *h, unsigned int size) {
    unsigned int r = add(d, h, size);
    if (!r && !d->paused) start(d);
    return r;
}
unsigned int waveOutPause(DEVICE *d) { if (!d) return MMSYSERR_INVALHANDLE; d->paused = 1; return 0; }
unsigned int waveOutRestart(DEVICE *d) { if (!d) return MMSYSERR_INVALHANDLE; start(d); return 0; }
unsigned int waveOutReset(DEVICE *d) { if (!d) return MMSYSERR_INVALHANDLE; halt(d, 1); return 0; }
unsigned int waveOutClose(DEVICE *d) { return close_device(d); }
