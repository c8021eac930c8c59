/* Stand-in for the two calls of Windows' user32.dll that Form1 makes, ReleaseCapture and
   SendMessage with WM_NCLBUTTONDOWN, for Mono on X11. The build compiles it to libuser32.so, which
   Mono loads for "user32.dll". Windows runs its own move or size loop on that message; here the loop
   grabs the pointer, follows it while button 1 is down and moves or sizes the window on the X server.
   As on Windows, the control that was pressed gets no button-up, so no click ends a drag. */
#include <X11/Xlib.h>
#include <stdint.h>
#include <unistd.h>

#define WM_NCLBUTTONDOWN 0xA1
#define HTCAPTION 2
#define HTLEFT 10
#define HTRIGHT 11
#define HTTOP 12
#define HTTOPLEFT 13
#define HTTOPRIGHT 14
#define HTBOTTOM 15
#define HTBOTTOMLEFT 16
#define HTBOTTOMRIGHT 17

/* Mono's embedding API: the program runs in Mono's process, whose Windows Forms hold the capture. */
extern void *mono_domain_get(void);
extern void *mono_image_loaded(const char *name);
extern void *mono_class_from_name(void *image, const char *space, const char *name);
extern void *mono_class_get_field_from_name(void *klass, const char *name);
extern void *mono_class_get_method_from_name(void *klass, const char *name, int count);
extern void *mono_class_vtable(void *domain, void *klass);
extern void mono_field_static_get_value(void *vtable, void *field, void *value);
extern void *mono_runtime_invoke(void *method, void *target, void **args, void **exception);

/* Releases the capture that Mono took on the button press: XplatUI.UngrabWindow(XplatUIX11.Grab.Hwnd)
   ungrabs the pointer and tells the control, as Windows' ReleaseCapture does. */
int ReleaseCapture(void)
{
    void *forms = mono_image_loaded("System.Windows.Forms");
    void *x11 = mono_class_from_name(forms, "System.Windows.Forms", "XplatUIX11");
    struct { char confined; intptr_t hwnd; int area[4]; } grab;
    void *args[1] = { &grab.hwnd };
    mono_field_static_get_value(mono_class_vtable(mono_domain_get(), x11), mono_class_get_field_from_name(x11, "Grab"), &grab);
    mono_runtime_invoke(mono_class_get_method_from_name(mono_class_from_name(forms, "System.Windows.Forms", "XplatUI"), "UngrabWindow", 1), NULL, args, NULL);
    return 1;
}

/* The window that moves: the ancestor of the handle that is a child of the root window, or, under a
   window manager, the one that it manages (it carries WM_STATE), since its frame is the root's child. */
static Window TopLevel(Display *d, Window w)
{
    Atom wmState = XInternAtom(d, "WM_STATE", True);
    for (;;) {
        Window root, parent, *children;
        unsigned int count;
        Atom type = None;
        int format;
        unsigned long items, after;
        unsigned char *data = NULL;
        if (wmState != None)
            XGetWindowProperty(d, w, wmState, 0, 0, False, AnyPropertyType, &type, &format, &items, &after, &data);
        if (data) XFree(data);
        if (type != None || !XQueryTree(d, w, &root, &parent, &children, &count)) return w;
        if (children) XFree(children);
        if (parent == root) return w;
        w = parent;
    }
}

int SendMessage(intptr_t hWnd, int msg, int wParam, int lParam)
{
    Display *d;
    Window w, root, child;
    int x, y, startX, startY, px, py, wx, wy;
    unsigned int width, height, border, depth, mask;
    if (msg != WM_NCLBUTTONDOWN || !(d = XOpenDisplay(NULL))) return 0;
    w = TopLevel(d, (Window)hWnd);
    XGetGeometry(d, w, &root, &x, &y, &width, &height, &border, &depth);
    XTranslateCoordinates(d, w, root, 0, 0, &x, &y, &child);
    XGrabPointer(d, root, False, ButtonReleaseMask | PointerMotionMask, GrabModeAsync, GrabModeAsync, None, None, CurrentTime);
    XQueryPointer(d, root, &root, &child, &startX, &startY, &wx, &wy, &mask);
    while (XQueryPointer(d, root, &root, &child, &px, &py, &wx, &wy, &mask) && (mask & Button1Mask)) {
        int dx = px - startX, dy = py - startY;
        int nx = x, ny = y, nw = (int)width, nh = (int)height;
        if (wParam == HTCAPTION) {
            nx += dx;
            ny += dy;
        }
        if (wParam == HTLEFT || wParam == HTTOPLEFT || wParam == HTBOTTOMLEFT) {
            nx += dx;
            nw -= dx;
        }
        if (wParam == HTRIGHT || wParam == HTTOPRIGHT || wParam == HTBOTTOMRIGHT) nw += dx;
        if (wParam == HTTOP || wParam == HTTOPLEFT || wParam == HTTOPRIGHT) {
            ny += dy;
            nh -= dy;
        }
        if (wParam == HTBOTTOM || wParam == HTBOTTOMLEFT || wParam == HTBOTTOMRIGHT) nh += dy;
        if (nw > 0 && nh > 0) XMoveResizeWindow(d, w, nx, ny, (unsigned int)nw, (unsigned int)nh);
        XFlush(d);
        usleep(10000);
    }
    XCloseDisplay(d);
    return 0;
}
