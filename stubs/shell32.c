/* Stand-in for the Windows DLL shell32.dll (Mono loads libshell32.so for it): only SHGetFileInfo,
   as f_FilesList.GetFileIcon calls it. For a file that exists it puts a blank 16x16 icon made with
   libgdiplus into the first field of the SHFILEINFO (hIcon) and returns 1; else it returns 0. */
#include <unistd.h>
extern int GdiplusStartup(unsigned long *token, const void *input, void *output);
extern int GdipCreateBitmapFromScan0(int width, int height, int stride, int format, void *scan0, void **bitmap);
extern int GdipCreateHICONFromBitmap(void *bitmap, void **hicon);
extern int GdipDisposeImage(void *image);

void *SHGetFileInfo(const void *path, unsigned attributes, void **info, unsigned size, unsigned flags)
{
    static unsigned long token;
    struct { unsigned version; void *callback; int noThread, noCodecs; } input = { 1, 0, 0, 0 };
    void *bitmap = 0;
    if (access((const char *)path, F_OK) != 0) return 0;
    if (!token) GdiplusStartup(&token, &input, 0);
    if (GdipCreateBitmapFromScan0(16, 16, 0, 0x26200A, 0, &bitmap) != 0) return 0;
    GdipCreateHICONFromBitmap(bitmap, info);
    GdipDisposeImage(bitmap);
    return (void *)1;
}
