/* Stand-in of the four user32.dll calls the forms make, for Mono on Linux (see README).
 * GetClassLongA/SetClassLongA keep a class style per window handle; nothing is drawn from it.
 * GetDC hands out a libgdiplus graphics on a memory bitmap, which Graphics.FromHdc accepts, so drawing on the
 * "desktop" goes to an off-screen bitmap; ReleaseDC frees it. */
#include <dlfcn.h>
#include <stddef.h>
#include <stdint.h>

#define SLOTS 64
static struct { int32_t hwnd, index, value; } styles[SLOTS];
static struct { void *graphics, *bitmap; } dcs[SLOTS];

static int32_t *style_slot(int32_t hwnd, int32_t index)
{
    int i;
    for (i = 0; i < SLOTS; i++)
        if (styles[i].hwnd == hwnd && styles[i].index == index) return &styles[i].value;
    for (i = 0; i < SLOTS; i++)
        if (styles[i].hwnd == 0) { styles[i].hwnd = hwnd; styles[i].index = index; return &styles[i].value; }
    return NULL;
}

int32_t GetClassLongA(int32_t hwnd, int32_t index)
{
    int32_t *slot = style_slot(hwnd, index);
    return slot ? *slot : 0;
}

int32_t SetClassLongA(int32_t hwnd, int32_t index, int32_t value)
{
    int32_t *slot = style_slot(hwnd, index), old = 0;
    if (slot) { old = *slot; *slot = value; }
    return old;
}

static void *gdiplus(const char *name)
{
    static void *lib;
    if (!lib) lib = dlopen("libgdiplus.so.0", RTLD_LAZY);
    if (!lib) lib = dlopen("libgdiplus.so", RTLD_LAZY);
    return lib ? dlsym(lib, name) : NULL;
}

void *GetDC(void *hwnd)
{
    int (*create_bitmap)(int, int, int, int, void *, void **) = gdiplus("GdipCreateBitmapFromScan0");
    int (*get_graphics)(void *, void **) = gdiplus("GdipGetImageGraphicsContext");
    void *bitmap = NULL, *graphics = NULL;
    int i;
    (void)hwnd;
    if (!create_bitmap || !get_graphics) return NULL;
    if (create_bitmap(1600, 1200, 0, 0x26200A /* 32bpp ARGB */, NULL, &bitmap) != 0) return NULL;
    if (get_graphics(bitmap, &graphics) != 0) return NULL;
    for (i = 0; i < SLOTS; i++)
        if (!dcs[i].graphics) { dcs[i].graphics = graphics; dcs[i].bitmap = bitmap; break; }
    return graphics;
}

void *ReleaseDC(void *hwnd, void *hdc)
{
    int (*delete_graphics)(void *) = gdiplus("GdipDeleteGraphics");
    int (*dispose_image)(void *) = gdiplus("GdipDisposeImage");
    int i;
    (void)hwnd;
    for (i = 0; i < SLOTS; i++)
        if (hdc && dcs[i].graphics == hdc) {
            if (delete_graphics) delete_graphics(dcs[i].graphics);
            if (dispose_image) dispose_image(dcs[i].bitmap);
            dcs[i].graphics = dcs[i].bitmap = NULL;
            return (void *)1;
        }
    return NULL;
}
