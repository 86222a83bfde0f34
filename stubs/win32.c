/* Stand-in for the two Windows calls that widget.refreshData makes: GetTickCount (kernel32) and
 * GetLastInputInfo (User32.dll). Built as libkernel32.so and libUser32.so, the names that Mono
 * looks for on LD_LIBRARY_PATH. The last input is read from the X server's idle time
 * (MIT-SCREEN-SAVER) on $DISPLAY. */
#include <stdint.h>
#include <time.h>
#include <X11/Xlib.h>
#include <X11/extensions/scrnsaver.h>

static uint64_t loaded;

static uint64_t monotonic_ms(void)
{
    struct timespec now;
    clock_gettime(CLOCK_MONOTONIC, &now);
    return (uint64_t)now.tv_sec * 1000 + now.tv_nsec / 1000000;
}

__attribute__((constructor)) static void on_load(void)
{
    loaded = monotonic_ms();
}

/* Milliseconds since the library was loaded, as a 32-bit count that wraps like the real one. */
uint32_t GetTickCount(void)
{
    return (uint32_t)(monotonic_ms() - loaded);
}

typedef struct {
    uint32_t cbSize;
    uint32_t dwTime;
} LASTINPUTINFO;

/* dwTime is the tick count of the last input; false where cbSize is wrong or there is no display. */
int GetLastInputInfo(LASTINPUTINFO *lii)
{
    static Display *display;
    XScreenSaverInfo info;

    if (lii->cbSize != sizeof *lii)
        return 0;
    if (!display && !(display = XOpenDisplay(NULL)))
        return 0;
    if (!XScreenSaverQueryInfo(display, DefaultRootWindow(display), &info))
        return 0;
    lii->dwTime = GetTickCount() - (uint32_t)info.idle;
    return 1;
}
