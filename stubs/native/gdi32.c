/* Stand-in for Gdi32's CreateRoundRectRgn and DeleteObject (frm3011SatSignal), which Mono looks
   up as libGdi32.so. Mono's Region.FromHrgn copies a libgdiplus region, so the rounded rectangle
   is built as a libgdiplus path and returned as such a region, which DeleteObject then frees. */
#include <dlfcn.h>
#include <stddef.h>

typedef void *(*fn)();

void *CreateRoundRectRgn(int left, int top, int right, int bottom, int ew, int eh)
{
    void *lib = dlopen("libgdiplus.so.0", RTLD_NOW);
    if (!lib) return NULL;
    int (*create_path)(int, void **) = (int (*)(int, void **))dlsym(lib, "GdipCreatePath");
    int (*add_arc)(void *, int, int, int, int, float, float) =
        (int (*)(void *, int, int, int, int, float, float))dlsym(lib, "GdipAddPathArcI");
    int (*close_figure)(void *) = (int (*)(void *))dlsym(lib, "GdipClosePathFigure");
    int (*region_path)(void *, void **) = (int (*)(void *, void **))dlsym(lib, "GdipCreateRegionPath");
    int (*delete_path)(void *) = (int (*)(void *))dlsym(lib, "GdipDeletePath");
    void *path = NULL, *region = NULL;
    if (ew < 1) ew = 1;
    if (eh < 1) eh = 1;
    if (create_path(0, &path) != 0) return NULL;
    add_arc(path, left, top, ew, eh, 180, 90);
    add_arc(path, right - ew, top, ew, eh, 270, 90);
    add_arc(path, right - ew, bottom - eh, ew, eh, 0, 90);
    add_arc(path, left, bottom - eh, ew, eh, 90, 90);
    close_figure(path);
    region_path(path, &region);
    delete_path(path);
    return region;
}

int DeleteObject(void *region)
{
    void *lib = dlopen("libgdiplus.so.0", RTLD_NOW);
    if (!lib || !region) return 0;
    int (*delete_region)(void *) = (int (*)(void *))dlsym(lib, "GdipDeleteRegion");
    return delete_region(region) == 0;
}
