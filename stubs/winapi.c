/* Stand-in for the three Windows calls that the program declares (user32 GetDC, gdi32 GetPixel,
   shell32.dll ShellExecuteA), which Mono maps to this library through src/app.config. Only native
   code can answer a Declare under Mono. The screen is the X display. */
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <sys/wait.h>
#include <unistd.h>

/* A handle to the whole screen: the X display itself. */
void *GetDC(void *hwnd)
{
    static Display *display;
    if (!display)
        display = XOpenDisplay(NULL);
    return display;
}

/* The colour of the screen pixel at x, y as a COLORREF, &H00BBGGRR. */
unsigned int GetPixel(void *hdc, int x, int y)
{
    Display *display = hdc;
    XImage *image = XGetImage(display, DefaultRootWindow(display), x, y, 1, 1, AllPlanes, ZPixmap);
    XColor colour;
    colour.pixel = XGetPixel(image, 0, 0);
    XDestroyImage(image);
    XQueryColor(display, DefaultColormap(display, DefaultScreen(display)), &colour);
    return (colour.blue >> 8) << 16 | (colour.green >> 8) << 8 | colour.red >> 8;
}

/* Hands the file to xdg-open without waiting for it; the child exits at once so none is left. */
int ShellExecuteA(int hwnd, const char *operation, const char *file, const char *parameters,
                  const char *directory, int show)
{
    pid_t child = fork();
    if (child == 0) {
        if (fork() == 0)
            execlp("xdg-open", "xdg-open", file, (char *)NULL);
        _exit(0);
    }
    waitpid(child, NULL, 0);
    return 42; /* above 32 means success */
}
