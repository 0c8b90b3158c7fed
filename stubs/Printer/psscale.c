/* Part of the printer stand-in (stubs/Printer): built by start-printer.sh, preloaded into the program by start.sh.
   Mono's libgdiplus draws a printed page in the program's units, 1/100 inch, as if they were points, on a PostScript
   page of the paper's size in points: the text comes out 100/72 too large, and cairo drops every glyph that starts
   more than ten font sizes past the page's edge. This gives each PostScript page a device scale of 0.72, so everything
   the program draws lands on the page where Windows prints it. */
#define _GNU_SOURCE
#include <dlfcn.h>

typedef struct _cairo_surface cairo_surface_t;

cairo_surface_t *cairo_ps_surface_create(const char *filename, double width, double height)
{
    cairo_surface_t *(*create)(const char *, double, double) = dlsym(RTLD_NEXT, "cairo_ps_surface_create");
    void (*scale)(cairo_surface_t *, double, double) = dlsym(RTLD_NEXT, "cairo_surface_set_device_scale");
    cairo_surface_t *surface = create(filename, width, height);
    scale(surface, 0.72, 0.72);
    return surface;
}
