/* Stand-in for Windows shell32 SHGetFileInfo as CheckIcon calls it (SHGFI_ICON): loads the icon
 * file through libgdiplus and puts the image handle (GpBitmap*) into SHFILEINFO.hIcon, which
 * Mono's Icon.FromHandle accepts; with SHGFI_SMALLICON, as the shell does, the image is made
 * 16x16 whatever the file holds. The path arrives as UTF-8; returns nonzero on success. */
#include <stdlib.h>
#include <string.h>

typedef struct { void *hIcon; int iIcon, dwAttributes; } SHFILEINFO; /* only hIcon is set */
extern int GdipCreateBitmapFromFile(const unsigned short *file, void **bitmap);
extern int GdipGetImageThumbnail(void *image, unsigned w, unsigned h, void **thumb, void *abort, void *data);
extern int GdipDisposeImage(void *image);

void *SHGetFileInfo(const char *path, int attrs, SHFILEINFO *sfi, int size, int flags) {
    (void)attrs; (void)size;
    if (!path || !sfi) return NULL;
    size_t n = strlen(path), k = 0;
    unsigned short *w = calloc(n + 1, sizeof *w); /* UTF-8 -> UTF-16, backslashes -> slashes */
    for (const unsigned char *p = (const unsigned char *)path; *p; ) {
        unsigned c = *p++, extra = c >= 0xF0 ? 3 : c >= 0xE0 ? 2 : c >= 0xC0 ? 1 : 0;
        if (extra) c &= 0x3F >> extra;
        while (extra-- && (*p & 0xC0) == 0x80) c = c << 6 | (*p++ & 0x3F);
        if (c >= 0x10000) c -= 0x10000, w[k++] = 0xD800 | c >> 10, c = 0xDC00 | (c & 0x3FF);
        w[k++] = c == '\\' ? '/' : c;
    }
    void *bmp = NULL;
    int st = GdipCreateBitmapFromFile(w, &bmp);
    free(w);
    if (st != 0) return NULL;
    if (flags & 1) { /* SHGFI_SMALLICON */
        void *small = NULL;
        st = GdipGetImageThumbnail(bmp, 16, 16, &small, NULL, NULL);
        GdipDisposeImage(bmp);
        if (st != 0) return NULL;
        bmp = small;
    }
    sfi->hIcon = bmp;
    return bmp;
}
