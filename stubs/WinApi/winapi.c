/* Stand-in for the Windows DLLs kernel32, user32 and wininet that Pianifica calls,
   mapped to this library by dllmap in Pianifica.exe.config.
   The machine is not put to sleep or woken: the timer is real, the wake is not. */
#include <errno.h>
#include <ifaddrs.h>
#include <net/if.h>
#include <string.h>
#include <time.h>
#include <X11/Xlib.h>
#include <X11/extensions/scrnsaver.h>

typedef struct { unsigned int low, high; } FILETIME;
typedef struct { int cbSize, dwTime; } LASTINPUTINFO;
typedef struct { char name[260]; int refs, manual, armed, signalled; long long due; } Timer;

static Timer timers[64];

/* Milliseconds on the clock Mono reads for Environment.TickCount. */
static long long now_ms(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC_COARSE, &t);
    return t.tv_sec * 1000LL + t.tv_nsec / 1000000;
}

/* wininet: true while a network interface other than loopback is up and running. */
int InternetGetConnectedState(int *desc, int reserved)
{
    struct ifaddrs *list, *a;
    int up = 0;
    *desc = 0;
    if (getifaddrs(&list))
        return 0;
    for (a = list; a; a = a->ifa_next)
        if ((a->ifa_flags & (IFF_UP | IFF_RUNNING)) == (IFF_UP | IFF_RUNNING) && !(a->ifa_flags & IFF_LOOPBACK))
            up = 1;
    freeifaddrs(list);
    return up;
}

/* user32: tick of the last keyboard or mouse input on the X display. */
int GetLastInputInfo(LASTINPUTINFO *p)
{
    static Display *d;
    XScreenSaverInfo info;
    if (!d)
        d = XOpenDisplay(NULL);
    if (!d || !XScreenSaverQueryInfo(d, DefaultRootWindow(d), &info))
        return 0;
    p->dwTime = (int)(now_ms() - (long long)info.idle);
    return 1;
}

/* kernel32: a named timer is shared; opening it again sets ERROR_ALREADY_EXISTS. */
int CreateWaitableTimerA(int attributes, int manualReset, const char *name)
{
    int h;
    for (h = 0; name && h < 64; h++)
        if (timers[h].refs && !strcmp(timers[h].name, name)) {
            timers[h].refs++;
            errno = 183;
            return h + 1;
        }
    for (h = 0; h < 64 && timers[h].refs; h++)
        ;
    if (h == 64)
        return 0;
    memset(&timers[h], 0, sizeof timers[h]);
    if (name)
        strncpy(timers[h].name, name, sizeof timers[h].name - 1);
    timers[h].refs = 1;
    timers[h].manual = manualReset;
    errno = 0;
    return h + 1;
}

/* kernel32: the due time is relative (negative) or 0 (at once), in 100 ns, as modTimer passes it. */
int SetWaitableTimer(int h, const FILETIME *due, int period, int pfn, int arg, int resume)
{
    Timer *t = &timers[h - 1];
    long long v = (long long)((unsigned long long)due->high << 32 | due->low);
    t->due = now_ms() - v / 10000;
    t->armed = 1;
    t->signalled = 0;
    return 1;
}

static int fired(Timer *t)
{
    if (t->armed && now_ms() >= t->due) {
        t->armed = 0;
        t->signalled = 1;
    }
    return t->signalled;
}

/* user32: 0 once the timer has fired, else 1 after about 50 ms as if input came. */
int MsgWaitForMultipleObjects(int count, int *handles, int waitAll, int ms, int wakeMask)
{
    Timer *t = &timers[handles[0] - 1];
    long long wait = 50;
    struct timespec s;
    if (!fired(t)) {
        if (t->armed && t->due - now_ms() < wait)
            wait = t->due - now_ms();
        s.tv_sec = 0;
        s.tv_nsec = wait * 1000000;
        nanosleep(&s, NULL);
        if (!fired(t))
            return 1;
    }
    if (!t->manual)
        t->signalled = 0;
    return 0;
}

/* kernel32: drops a reference; the timer's slot is free again at zero. */
int CloseHandle(int h)
{
    timers[h - 1].refs--;
    return 1;
}
