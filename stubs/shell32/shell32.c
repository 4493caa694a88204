/* Stand-in for the Windows shell's icon look-up in shell32.dll, which this machine does not have.
 * SHGetFileInfo answers, as on Windows, 0 for a path that does not exist; for an existing file it
 * hands back a blank 16x16 icon as a placeholder. Under Mono, Icon.FromHandle takes a libgdiplus
 * image as the icon handle, so the icon is a transparent libgdiplus bitmap. */
#include <dlfcn.h>
#include <stdint.h>
#include <sys/stat.h>

#define SHGFI_ICON 0x100
#define PIXEL_FORMAT_32BPP_ARGB 0x26200A

typedef uint32_t DWORD;

typedef struct {
    void *hIcon;
    int iIcon;
    DWORD dwAttributes;
} SHFILEINFO;

typedef int (*create_bitmap)(int width, int height, int stride, int format, void *scan0, void **bitmap);

static void *blank_icon(void)
{
    static create_bitmap create;
    void *bitmap = 0;
    if (!create) {
        void *gdiplus = dlopen("libgdiplus.so.0", RTLD_LAZY);
        if (gdiplus)
            create = (create_bitmap)dlsym(gdiplus, "GdipCreateBitmapFromScan0");
    }
    if (!create || create(16, 16, 0, PIXEL_FORMAT_32BPP_ARGB, 0, &bitmap) != 0)
        return 0;
    return bitmap;
}

uintptr_t SHGetFileInfo(const char *path, DWORD attributes, SHFILEINFO *info, unsigned int size, unsigned int flags)
{
    struct stat st;
    (void)attributes;
    if (!path || !info || size < sizeof *info || stat(path, &st) != 0)
        return 0;
    if (flags & SHGFI_ICON) {
        info->hIcon = blank_icon();
        if (!info->hIcon)
            return 0;
    }
    return 1;
}
