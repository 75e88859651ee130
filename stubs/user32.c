/* Stand-in for user32's FindWindowA, SetParent and ShowWindow on X11 (built as libuser32.so,
   which Mono loads for "user32"). Window handles are X11 window ids. */
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <string.h>

static Display *display;

static Display *open_display(void)
{
    if (display == NULL)
        display = XOpenDisplay(NULL);
    return display;
}

static Window find_titled(Display *d, Window w, const char *title)
{
    Window root, parent, *children = NULL, found = 0;
    unsigned int n, i;
    char *name = NULL;
    if (XFetchName(d, w, &name) && name != NULL) {
        int same = strcmp(name, title) == 0;
        XFree(name);
        if (same)
            return w;
    }
    if (!XQueryTree(d, w, &root, &parent, &children, &n))
        return 0;
    for (i = 0; i < n && !found; i++)
        found = find_titled(d, children[i], title);
    if (children)
        XFree(children);
    return found;
}

/* The class name is not used; the window is found by its exact title. */
int FindWindowA(int className, const char *windowName)
{
    Display *d = open_display();
    (void)className;
    if (d == NULL || windowName == NULL)
        return 0;
    return (int)find_titled(d, DefaultRootWindow(d), windowName);
}

/* Parent 0 puts the window back on the root window. */
int SetParent(int child, int newParent)
{
    Display *d = open_display();
    if (d == NULL || child == 0)
        return 0;
    XReparentWindow(d, (Window)child, newParent ? (Window)newParent : DefaultRootWindow(d), 0, 0);
    XFlush(d);
    return 1;
}

/* SW_MAXIMIZE (3) makes the window fill its parent; every flag shows it. */
long ShowWindow(long hWnd, int flag)
{
    Display *d = open_display();
    Window root, parent, *children = NULL;
    unsigned int n;
    XWindowAttributes attributes;
    if (d == NULL || hWnd == 0)
        return 0;
    if (flag == 3 && XQueryTree(d, (Window)hWnd, &root, &parent, &children, &n)) {
        if (children)
            XFree(children);
        if (XGetWindowAttributes(d, parent, &attributes))
            XMoveResizeWindow(d, (Window)hWnd, 0, 0, attributes.width, attributes.height);
    }
    XMapRaised(d, (Window)hWnd);
    XFlush(d);
    return 1;
}
