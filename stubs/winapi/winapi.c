/*
 * Stand-in for the Windows API functions that parts 002 and 004 call through Declare and
 * DllImport (kernel32, User32, gdi32, advapi32, mpr, shell32): Windows is the host and its DLLs
 * can't be had here. Each program's App.config maps those DLL names to this library with Mono's
 * dllmap. What the machine has is real: host name, environment, local time, user name, sleep,
 * and screen size, mouse buttons and pointer position read from the X display. Drawing through
 * gdi32 and handing over to other programs (MessageBoxA, ShellExecuteA) are plain stand-ins: the
 * latter two write what they were asked to standard error; all return Windows' success values.
 */
#include <X11/Xlib.h>
#include <pwd.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/time.h>
#include <time.h>
#include <unistd.h>

#define SM_CXSCREEN 0
#define SM_CYSCREEN 1
#define SM_CMOUSEBUTTONS 43
#define ERROR_MORE_DATA 234

typedef struct { short wYear, wMonth, wDayOfWeek, wDay, wHour, wMinute, wSecond, wMilliseconds; } SYSTEMTIME;
typedef struct { int x, y; } POINT;

/* Copies text into a buffer of *size characters; *size becomes the length copied (plus the
 * terminating null where withNull is set), or the size needed when the buffer is too small. */
static int copy_out(const char *text, char *buffer, int *size, int withNull)
{
    int length = (int)strlen(text);
    if (length + 1 > *size) {
        *size = length + 1;
        return 0;
    }
    memcpy(buffer, text, length + 1);
    *size = length + withNull;
    return 1;
}

static const char *user_name(void)
{
    struct passwd *entry = getpwuid(geteuid());
    return entry ? entry->pw_name : "";
}

/* The X display of the program, opened once; errors such as a bad window id are ignored and
 * reported through the return values. */
static int ignore_error(Display *display, XErrorEvent *error) { (void)display; (void)error; return 0; }

static Display *display(void)
{
    static Display *opened;
    if (!opened) {
        opened = XOpenDisplay(NULL);
        XSetErrorHandler(ignore_error);
    }
    return opened;
}

/* kernel32 */
int GetComputerNameA(char *buffer, int *size)
{
    char name[256] = "";
    gethostname(name, sizeof name - 1);
    return copy_out(name, buffer, size, 0);
}

int GetEnvironmentVariableA(const char *name, char *buffer, int size)
{
    const char *value = getenv(name);
    if (!value)
        return 0;
    int length = (int)strlen(value);
    if (length + 1 > size)
        return length + 1;
    memcpy(buffer, value, length + 1);
    return length;
}

void GetLocalTime(SYSTEMTIME *result)
{
    struct timeval now;
    struct tm local;
    gettimeofday(&now, NULL);
    localtime_r(&now.tv_sec, &local);
    result->wYear = (short)(local.tm_year + 1900);
    result->wMonth = (short)(local.tm_mon + 1);
    result->wDayOfWeek = (short)local.tm_wday;
    result->wDay = (short)local.tm_mday;
    result->wHour = (short)local.tm_hour;
    result->wMinute = (short)local.tm_min;
    result->wSecond = (short)local.tm_sec;
    result->wMilliseconds = (short)(now.tv_usec / 1000);
}

void Sleep(unsigned int milliseconds)
{
    usleep(milliseconds * 1000u);
}

/* advapi32 and mpr */
int GetUserNameA(char *buffer, int *size)
{
    return copy_out(user_name(), buffer, size, 1);
}

int WNetGetUserA(const char *name, char *buffer, int *size)
{
    (void)name;
    return copy_out(user_name(), buffer, size, 1) ? 0 : ERROR_MORE_DATA;
}

/* User32 */
int GetSystemMetrics(int index)
{
    Display *d = display();
    unsigned char map[256];
    if (!d)
        return 0;
    switch (index) {
    case SM_CXSCREEN: return DisplayWidth(d, DefaultScreen(d));
    case SM_CYSCREEN: return DisplayHeight(d, DefaultScreen(d));
    case SM_CMOUSEBUTTONS: return XGetPointerMapping(d, map, sizeof map);
    }
    return 0;
}

int GetCursorPos(POINT *point)
{
    Display *d = display();
    Window root, child;
    int x, y;
    unsigned int mask;
    if (!d || !XQueryPointer(d, DefaultRootWindow(d), &root, &child, &point->x, &point->y, &x, &y, &mask))
        return 0;
    return 1;
}

int ScreenToClient(int window, POINT *point)
{
    Display *d = display();
    Window child;
    if (!d || !XTranslateCoordinates(d, DefaultRootWindow(d), (Window)(unsigned int)window, point->x, point->y, &point->x, &point->y, &child))
        return 0;
    return 1;
}

int MessageBoxA(int window, const char *text, const char *caption, int type)
{
    (void)window; (void)type;
    fprintf(stderr, "MessageBoxA: [%s] %s\n", caption ? caption : "", text ? text : "");
    return 1; /* IDOK */
}

/* shell32 */
int ShellExecuteA(int window, const char *operation, const char *file, const char *parameters, const char *directory, int show)
{
    (void)window;
    fprintf(stderr, "ShellExecuteA: %s %s %s (in %s, show %d)\n", operation ? operation : "", file ? file : "",
            parameters ? parameters : "", directory ? directory : "", show);
    return 42; /* more than 32: success */
}

/* gdi32: drawing is left to the renderer, which this stand-in isn't */
int Rectangle(int dc, int left, int top, int right, int bottom) { (void)dc; (void)left; (void)top; (void)right; (void)bottom; return 1; }
int Ellipse(int dc, int left, int top, int right, int bottom) { (void)dc; (void)left; (void)top; (void)right; (void)bottom; return 1; }
int Arc(int dc, int x1, int y1, int x2, int y2, int x3, int y3, int x4, int y4)
{
    (void)dc; (void)x1; (void)y1; (void)x2; (void)y2; (void)x3; (void)y3; (void)x4; (void)y4;
    return 1;
}
int LineTo(int dc, int x, int y) { (void)dc; (void)x; (void)y; return 1; }
int TextOutA(int dc, int x, int y, const char *text, int count) { (void)dc; (void)x; (void)y; (void)text; (void)count; return 1; }

int SetTextColor(int dc, int color)
{
    static int current;
    int previous = current;
    (void)dc;
    current = color;
    return previous;
}
