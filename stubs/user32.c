/* Stand-in for the two calls NEFull makes into Windows' user32.dll, written against libX11.
   Mono resolves DllImport("user32.dll") to this libuser32.so beside the programs.
   Mono's windows carry no Win32 class, so FindWindow compares the window name alone, and like
   Windows' own it looks at top-level windows only: Mono names each control's window too. */
#include <string.h>
#include <X11/Xlib.h>

#define WM_SYSCOMMAND 0x0112
#define SC_CLOSE 0xF060

static int ignore_error(Display *display, XErrorEvent *error)
{
	return 0;
}

int FindWindow(const char *class_name, const char *window_name)
{
	Display *display;
	int (*old_handler)(Display *, XErrorEvent *);
	Window root, parent, *children = NULL, found = 0;
	unsigned int count = 0, i;
	char *name;

	if (!window_name || !(display = XOpenDisplay(NULL)))
		return 0;
	old_handler = XSetErrorHandler(ignore_error);
	XQueryTree(display, DefaultRootWindow(display), &root, &parent, &children, &count);
	for (i = 0; i < count && !found; i++) {
		if (XFetchName(display, children[i], &name) && name) {
			if (strcmp(name, window_name) == 0)
				found = children[i];
			XFree(name);
		}
	}
	if (children)
		XFree(children);
	XSync(display, False);
	XSetErrorHandler(old_handler);
	XCloseDisplay(display);
	return (int)found;
}

/* Only WM_SYSCOMMAND with SC_CLOSE is understood: it asks the window to close, as the window
   manager's close button does. */
int SendMessage(int window, unsigned int message, int w_param, int l_param)
{
	Display *display;
	int (*old_handler)(Display *, XErrorEvent *);
	XEvent event;

	if (!window || message != WM_SYSCOMMAND || w_param != SC_CLOSE)
		return 0;
	if (!(display = XOpenDisplay(NULL)))
		return 0;
	memset(&event, 0, sizeof event);
	event.xclient.type = ClientMessage;
	event.xclient.window = (Window)window;
	event.xclient.message_type = XInternAtom(display, "WM_PROTOCOLS", False);
	event.xclient.format = 32;
	event.xclient.data.l[0] = XInternAtom(display, "WM_DELETE_WINDOW", False);
	event.xclient.data.l[1] = CurrentTime;
	old_handler = XSetErrorHandler(ignore_error);
	XSendEvent(display, (Window)window, False, NoEventMask, &event);
	XSync(display, False);
	XSetErrorHandler(old_handler);
	XCloseDisplay(display);
	return 0;
}
