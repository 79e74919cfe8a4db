/* Stand-in for winmm.dll, the Windows MIDI output, so that Squid.MML runs without Windows.
 * It has one device. Open hands back a handle; each short message becomes one line, the
 * milliseconds since open and the message as six hex digits ("250 703C90"), written to the file
 * named by the environment variable MIDI_OUT, or else to standard output. Close ends it.
 * Built as libwinmm.so, which Mono loads for DllImport("winmm.dll"). */
#include <pthread.h>
#include <stdio.h>
#include <stdlib.h>
#include <time.h>

static FILE *out;
static struct timespec opened;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;

int midiOutGetNumDevs(void) { return 1; }

int midiOutOpen(int *handle, int device, int callback, int instance, int flags)
{
    const char *path = getenv("MIDI_OUT");
    pthread_mutex_lock(&lock);
    if (!out)
        out = path ? fopen(path, "a") : stdout;
    clock_gettime(CLOCK_MONOTONIC, &opened);
    pthread_mutex_unlock(&lock);
    *handle = 1;
    return out ? 0 : 1;
}

int midiOutShortMsg(int handle, int message)
{
    struct timespec now;
    if (!out)
        return 1;
    clock_gettime(CLOCK_MONOTONIC, &now);
    pthread_mutex_lock(&lock);
    fprintf(out, "%ld %06X\n", (now.tv_sec - opened.tv_sec) * 1000 + (now.tv_nsec - opened.tv_nsec) / 1000000, message);
    fflush(out);
    pthread_mutex_unlock(&lock);
    return 0;
}

int midiOutClose(int handle)
{
    pthread_mutex_lock(&lock);
    if (out && out != stdout)
        fclose(out);
    out = NULL;
    pthread_mutex_unlock(&lock);
    return 0;
}
