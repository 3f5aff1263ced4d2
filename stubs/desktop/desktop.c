/*
 * Stand-in for the Windows desktop API, over Xlib and libgdiplus: user32's GetDC, GetWindowDC,
 * ReleaseDC, GetForegroundWindow, GetWindowRect and SystemParametersInfoA, and gdi32's
 * DeleteObject. Only what WelmeLio calls.
 *
 * A "DC" is a GDI+ graphics over a bitmap that holds a snapshot of an X window (the root window
 * for handle 0), so that libgdiplus's own BitBlt copies the real screen into the program's
 * bitmaps. ReleaseDC and DeleteObject free it; either may come first, the other then finds
 * nothing. SPI_SETDESKWALLPAPER paints the named bitmap, centred, as the root window's
 * background; an empty name takes it away again (black, the desktop colour here).
 *
 * Built by src/WelmeLio.vbproj:
 *   gcc -shared -fPIC -o libdesktop.so desktop.c -lX11 /usr/lib/libgdiplus.so.0
 * and wired by the dllmap in src/App.config (WelmeLio.exe.config). Once gdi32 has an entry mapped
 * here, Mono looks up the program's other gdi32 functions (BitBlt ...) in this library too, and
 * finds libgdiplus's through the link to it.
 */
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

typedef struct { int left, top, right, bottom; } RECT;

/* libgdiplus, declared here: Debian ships no headers for it. */
typedef int GpStatus;
extern GpStatus GdipCreateBitmapFromScan0(int w, int h, int stride, int format, unsigned char *scan0, void **bitmap);
extern GpStatus GdipGetImageGraphicsContext(void *image, void **graphics);
extern GpStatus GdipDeleteGraphics(void *graphics);
extern GpStatus GdipDisposeImage(void *image);
extern GpStatus GdipCreateBitmapFromFile(const uint16_t *filename, void **bitmap);
extern GpStatus GdipGetImageWidth(void *image, unsigned int *width);
extern GpStatus GdipGetImageHeight(void *image, unsigned int *height);
extern GpStatus GdipBitmapGetPixel(void *bitmap, int x, int y, uint32_t *argb);
#define PixelFormat32bppARGB 0x0026200A

typedef struct Dc { void *graphics, *bitmap; uint32_t *pixels; struct Dc *next; } Dc;
static Dc *dcs;
static Display *dpy;

static Display *display(void)
{
    if (!dpy) dpy = XOpenDisplay(NULL);
    return dpy;
}

static Window window_of(void *hwnd)
{
    Display *d = display();
    return hwnd ? (Window)hwnd : DefaultRootWindow(d);
}

/* A snapshot of the window in a GDI+ bitmap; its graphics is the DC. */
void *GetWindowDC(void *hwnd)
{
    Window w = window_of(hwnd);
    XWindowAttributes a;
    if (!XGetWindowAttributes(dpy, w, &a)) return NULL;
    XImage *img = XGetImage(dpy, w, 0, 0, a.width, a.height, AllPlanes, ZPixmap);
    if (!img) return NULL;
    Dc *dc = calloc(1, sizeof *dc);
    dc->pixels = malloc((size_t)a.width * a.height * 4);
    for (int y = 0; y < a.height; y++)
        for (int x = 0; x < a.width; x++)
            dc->pixels[(size_t)y * a.width + x] = 0xFF000000u | (uint32_t)XGetPixel(img, x, y); /* 24-bit 0xRRGGBB */
    XDestroyImage(img);
    GdipCreateBitmapFromScan0(a.width, a.height, a.width * 4, PixelFormat32bppARGB, (unsigned char *)dc->pixels, &dc->bitmap);
    GdipGetImageGraphicsContext(dc->bitmap, &dc->graphics);
    dc->next = dcs;
    dcs = dc;
    return dc->graphics;
}

void *GetDC(void *hwnd)
{
    return GetWindowDC(hwnd);
}

int DeleteObject(void *handle)
{
    for (Dc **p = &dcs; *p; p = &(*p)->next) {
        Dc *dc = *p;
        if (dc->graphics != handle) continue;
        *p = dc->next;
        GdipDeleteGraphics(dc->graphics);
        GdipDisposeImage(dc->bitmap);
        free(dc->pixels);
        free(dc);
        return 1;
    }
    return 0;
}

intptr_t ReleaseDC(void *hwnd, void *hdc)
{
    return DeleteObject(hdc);
}

/* No window manager here: the desktop itself is the foreground window. */
void *GetForegroundWindow(void)
{
    return (void *)DefaultRootWindow(display());
}

int GetWindowRect(void *hwnd, RECT *rc)
{
    Window w = window_of(hwnd), child;
    XWindowAttributes a;
    int x, y;
    if (!XGetWindowAttributes(dpy, w, &a)) return 0;
    XTranslateCoordinates(dpy, w, DefaultRootWindow(dpy), 0, 0, &x, &y, &child);
    rc->left = x;
    rc->top = y;
    rc->right = x + a.width;
    rc->bottom = y + a.height;
    return 1;
}

/* UTF-8 (Mono's LPStr) to GDI+'s UTF-16, with the program's '\' turned into '/'. */
static uint16_t *wide_path(const char *s)
{
    uint16_t *w = calloc(strlen(s) + 1, sizeof *w), *o = w;
    const unsigned char *p = (const unsigned char *)s;
    while (*p) {
        uint32_t c = *p++;
        if (c >= 0xF0) { c = (c & 7) << 18 | (p[0] & 63) << 12 | (p[1] & 63) << 6 | (p[2] & 63); p += 3; }
        else if (c >= 0xE0) { c = (c & 15) << 12 | (p[0] & 63) << 6 | (p[1] & 63); p += 2; }
        else if (c >= 0xC0) { c = (c & 31) << 6 | (p[0] & 63); p += 1; }
        if (c == '\\') c = '/';
        if (c >= 0x10000) { c -= 0x10000; *o++ = 0xD800 | c >> 10; c = 0xDC00 | (c & 0x3FF); }
        *o++ = (uint16_t)c;
    }
    return w;
}

#define SPI_SETDESKWALLPAPER 20

int SystemParametersInfoA(unsigned int action, unsigned int param, const char *value, unsigned int winini)
{
    if (action != SPI_SETDESKWALLPAPER || !display()) return 0;
    Window root = DefaultRootWindow(dpy);
    int scr = DefaultScreen(dpy);
    if (!value || !*value) {
        XSetWindowBackground(dpy, root, BlackPixel(dpy, scr));
        XClearWindow(dpy, root);
        XSync(dpy, False);
        return 1;
    }
    uint16_t *name = wide_path(value);
    void *bmp = NULL;
    unsigned int w, h;
    GpStatus st = GdipCreateBitmapFromFile(name, &bmp);
    free(name);
    if (st != 0) return 0;
    GdipGetImageWidth(bmp, &w);
    GdipGetImageHeight(bmp, &h);
    XImage *img = XCreateImage(dpy, DefaultVisual(dpy, scr), DefaultDepth(dpy, scr), ZPixmap, 0,
                               malloc((size_t)w * h * 4), w, h, 32, 0);
    for (unsigned int y = 0; y < h; y++)
        for (unsigned int x = 0; x < w; x++) {
            uint32_t argb;
            GdipBitmapGetPixel(bmp, x, y, &argb);
            XPutPixel(img, x, y, argb & 0xFFFFFF);
        }
    GdipDisposeImage(bmp);
    int sw = DisplayWidth(dpy, scr), sh = DisplayHeight(dpy, scr);
    Pixmap pm = XCreatePixmap(dpy, root, sw, sh, DefaultDepth(dpy, scr));
    GC gc = XCreateGC(dpy, pm, 0, NULL);
    XSetForeground(dpy, gc, BlackPixel(dpy, scr));
    XFillRectangle(dpy, pm, gc, 0, 0, sw, sh);
    XPutImage(dpy, pm, gc, img, 0, 0, ((int)sw - (int)w) / 2, ((int)sh - (int)h) / 2, w, h);
    XFreeGC(dpy, gc);
    XDestroyImage(img);
    XSetWindowBackgroundPixmap(dpy, root, pm);
    XFreePixmap(dpy, pm);
    XClearWindow(dpy, root);
    XSync(dpy, False);
    return 1;
}
