/* Stand-in for the sound card (winmm.dll's wave-input functions that NAudio calls), built as libwinmm.so beside
   the exe, where Mono finds it for DllImport("winmm.dll"). The input devices are the WAV files that the
   environment variable WATCHMAN_AUDIO_INPUTS names, separated by ';'; each device is named after its file. */
#include <stdlib.h>
#include <string.h>

typedef struct {
    unsigned short wMid, wPid;
    unsigned int vDriverVersion;
    char szPname[32]; /* Mono marshals the name as 8-bit characters */
    unsigned int dwFormats;
    unsigned short wChannels, wReserved1;
} WAVEINCAPS;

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

unsigned int waveInGetNumDevs(void) { return (unsigned int)device_path(-1, NULL, 0); }

unsigned int waveInGetDevCaps(size_t id, WAVEINCAPS *caps, unsigned int size) {
    char path[1024];
    const char *name;
    if ((int)id >= device_path(-1, NULL, 0)) return 2; /* MMSYSERR_BADDEVICEID */
    device_path((int)id, path, sizeof path);
    name = strrchr(path, '/') ? strrchr(path, '/') + 1 : path;
    memset(caps, 0, sizeof *caps);
    strncpy(caps->szPname, name, sizeof caps->szPname - 1);
    caps->dwFormats = 0xFFFFF;
    caps->wChannels = 1;
    return 0;
}
