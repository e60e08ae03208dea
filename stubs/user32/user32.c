/* Stand-in for Windows' user32.dll, built into libuser32.dll.so for Mono: only the functions that
 * footerTest's Form1 imports, answered from the X server. Window handles are Mono's X windows. */
#include <X11/Xlib.h>
#include <stdint.h>

/* libgdiplus: a Graphics on an X drawable, which Mono's Graphics.FromHdc accepts as a device context. */
int GdipCreateFromXDrawable_linux(Drawable drawable, Display *display, void **graphics);
int GdipDeleteGraphics(void *graphics);

static Display *display;

/* One connection, opened once and synchronous, so that drawing shows at once. */
static Display *get_display(void)
{
    if (!display) {
        display = XOpenDisplay(NULL);
        XSynchronize(display, True);
    }
    return display;
}

/* A default 96-DPI Windows desktop; 0 for an index that is not asked, as Windows answers. */
int GetSystemMetrics(int index)
{
    switch (index) {
    case 7: case 8: return 3;    /* SM_CXFIXEDFRAME, SM_CYFIXEDFRAME */
    case 32: case 33: return 4;  /* SM_CXSIZEFRAME, SM_CYSIZEFRAME */
    case 30: return 36;          /* SM_CXSIZE */
    case 31: return 22;          /* SM_CYSIZE */
    case 52: case 53: return 22; /* SM_CXSMSIZE, SM_CYSMSIZE */
    default: return 0;
    }
}

/* A 32-bit property of a window; its item count in *count (0 when it is not there). */
static unsigned long *read_property(Display *d, Window w, const char *name, unsigned long *count)
{
    Atom type;
    int format;
    unsigned long after;
    unsigned char *data = NULL;
    *count = 0;
    if (XGetWindowProperty(d, w, XInternAtom(d, name, False), 0, 64, False, AnyPropertyType,
                           &type, &format, count, &after, &data) != Success || format != 32)
        *count = 0;
    return (unsigned long *)data;
}

/* GWL_STYLE and GWL_EXSTYLE, read back from what Mono sets on the top-level X window, the parent
 * of the handle's window; 0 for other indices. */
intptr_t GetWindowLongPtr(void *hwnd, int index)
{
    Display *d = get_display();
    Window root, top, *children = NULL;
    unsigned int children_count;
    unsigned long *values = NULL, count, i;
    intptr_t result = 0;

    if (index != -16 && index != -20)
        return 0;
    if (!XQueryTree(d, (Window)hwnd, &root, &top, &children, &children_count))
        return 0;
    if (children)
        XFree(children);
    if (index == -16) {
        /* _MOTIF_WM_HINTS: flags, functions, decorations */
        values = read_property(d, top, "_MOTIF_WM_HINTS", &count);
        if (count >= 3) {
            if (values[1] & 2) result |= 0x40000;                     /* resize: WS_THICKFRAME */
            if (values[1] & 8) result |= 0x20000;                     /* minimize: WS_MINIMIZEBOX */
            if (values[1] & 16) result |= 0x10000;                    /* maximize: WS_MAXIMIZEBOX */
            if ((values[1] & 32) || (values[2] & 16)) result |= 0x80000; /* close, menu: WS_SYSMENU */
            if (values[2] & 8) result |= 0xC00000;                    /* title: WS_CAPTION */
        }
    } else {
        Atom utility = XInternAtom(d, "_NET_WM_WINDOW_TYPE_UTILITY", False);
        values = read_property(d, top, "_NET_WM_WINDOW_TYPE", &count);
        for (i = 0; i < count; i++)
            if (values[i] == utility)
                result |= 0x80;                                       /* WS_EX_TOOLWINDOW */
    }
    if (values)
        XFree(values);
    return result;
}

intptr_t GetWindowLong(void *hwnd, int index)
{
    return GetWindowLongPtr(hwnd, index);
}

/* A device context of the handle's X window. */
void *GetWindowDC(void *hwnd)
{
    void *graphics = NULL;
    GdipCreateFromXDrawable_linux((Drawable)hwnd, get_display(), &graphics);
    return graphics;
}

/* Frees what GetWindowDC gave; nonzero when it was released. */
int ReleaseDC(void *hwnd, void *hdc)
{
    return GdipDeleteGraphics(hdc) == 0;
}
