/* Stand-in for the two user32 calls that Magnet.CreateBitmap makes, for Mono on X11 (Windows'
 * user32 can't be had there). App.config maps "user32" to the library built from this file.
 *
 * GetWindowDC(0) gives the X screen as a libgdiplus graphics, which libgdiplus's BitBlt (Mono's
 * gdi32) reads from. Like the Windows screen DC, the picture leaves out layered windows: here the
 * top-level windows that carry _NET_WM_WINDOW_OPACITY, such as the lens windows. The root's
 * children are redirected with the Composite extension so that each keeps its whole picture; the
 * viewable, non-layered ones are copied bottom to top over the root's own background.
 * ReleaseDC frees what GetWindowDC made. */
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <X11/extensions/Xcomposite.h>

int GdipCreateFromXDrawable_linux(Drawable drawable, Display *display, void **graphics);
int GdipDeleteGraphics(void *graphics);

static Display *display;
static Pixmap screen_pixmap;

static int is_layered(Window window, Atom opacity)
{
    Atom type;
    int format;
    unsigned long count, after;
    unsigned char *data = NULL;

    XGetWindowProperty(display, window, opacity, 0, 1, False, AnyPropertyType, &type, &format,
                       &count, &after, &data);
    if (data)
        XFree(data);
    return type != None;
}

void *GetWindowDC(void *hwnd)
{
    Window root, parent, *children;
    unsigned int count, i;
    XWindowAttributes root_attributes, attributes;
    XGCValues values;
    GC gc;
    Atom opacity;
    void *graphics = NULL;

    if (!display) {
        display = XOpenDisplay(NULL);
        if (!display)
            return NULL;
        XCompositeRedirectSubwindows(display, DefaultRootWindow(display), CompositeRedirectAutomatic);
    }
    root = DefaultRootWindow(display);
    opacity = XInternAtom(display, "_NET_WM_WINDOW_OPACITY", False);
    XGetWindowAttributes(display, root, &root_attributes);
    screen_pixmap = XCreatePixmap(display, root, root_attributes.width, root_attributes.height,
                                  root_attributes.depth);
    values.foreground = BlackPixelOfScreen(root_attributes.screen);
    values.subwindow_mode = ClipByChildren;
    values.graphics_exposures = False;
    gc = XCreateGC(display, screen_pixmap, GCForeground | GCSubwindowMode | GCGraphicsExposures, &values);
    XFillRectangle(display, screen_pixmap, gc, 0, 0, root_attributes.width, root_attributes.height);
    XCopyArea(display, root, screen_pixmap, gc, 0, 0, root_attributes.width, root_attributes.height, 0, 0);
    XSetSubwindowMode(display, gc, IncludeInferiors);

    if (XQueryTree(display, root, &root, &parent, &children, &count)) {
        for (i = 0; i < count; i++) {
            if (!XGetWindowAttributes(display, children[i], &attributes) ||
                attributes.map_state != IsViewable || attributes.class != InputOutput ||
                attributes.depth != root_attributes.depth || is_layered(children[i], opacity))
                continue;
            XCopyArea(display, children[i], screen_pixmap, gc, 0, 0, attributes.width,
                      attributes.height, attributes.x + attributes.border_width,
                      attributes.y + attributes.border_width);
        }
        if (children)
            XFree(children);
    }
    XFreeGC(display, gc);
    XSync(display, False);
    GdipCreateFromXDrawable_linux(screen_pixmap, display, &graphics);
    return graphics;
}

int ReleaseDC(void *hwnd, void *hdc)
{
    if (hdc)
        GdipDeleteGraphics(hdc);
    if (screen_pixmap)
        XFreePixmap(display, screen_pixmap);
    screen_pixmap = 0;
    return 1;
}
