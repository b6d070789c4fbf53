/* Stand-in for the Win32 clipboard of user32 (and the GlobalLock/GlobalSize of kernel32 that
 * the engine stand-in uses), for Mono on Linux: it reads the X display's CLIPBOARD selection by
 * handing on to xclip. Only CF_DIB (8) is served, from the selection's image/bmp target. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define CF_DIB 8
#define HANDLE 1 /* the one handle given out; Form1 holds handles in an Integer */

static int is_open;
static unsigned char *dib;
static size_t dib_size;

int OpenClipboard(int hWnd)
{
    is_open = 1;
    return 1;
}

int CloseClipboard(void)
{
    free(dib);
    dib = NULL;
    dib_size = 0;
    is_open = 0;
    return 1;
}

int IsClipboardFormatAvailable(int wFormat)
{
    char line[256];
    int found = 0;
    FILE *p;

    if (wFormat != CF_DIB || !(p = popen("xclip -selection clipboard -t TARGETS -o 2>/dev/null", "r")))
        return 0;
    while (fgets(line, sizeof line, p)) {
        line[strcspn(line, "\n")] = 0;
        if (strcmp(line, "image/bmp") == 0)
            found = 1;
    }
    pclose(p);
    return found;
}

int GetClipboardData(int wFormat)
{
    unsigned char chunk[65536], *buf = NULL;
    size_t len = 0, n;
    FILE *p;

    if (!is_open || wFormat != CF_DIB)
        return 0;
    if (dib)
        return HANDLE;
    if (!(p = popen("xclip -selection clipboard -t image/bmp -o 2>/dev/null", "r")))
        return 0;
    while ((n = fread(chunk, 1, sizeof chunk, p)) > 0) {
        buf = realloc(buf, len + n);
        memcpy(buf + len, chunk, n);
        len += n;
    }
    pclose(p);
    /* a BMP file: "BM", then its 14-byte file header before the packed DIB */
    if (len <= 14 + 40 || buf[0] != 'B' || buf[1] != 'M') {
        free(buf);
        return 0;
    }
    dib_size = len - 14;
    memmove(buf, buf + 14, dib_size);
    dib = buf;
    return HANDLE;
}

void *GlobalLock(int hMem)
{
    return hMem == HANDLE ? dib : NULL;
}

size_t GlobalSize(int hMem)
{
    return hMem == HANDLE && dib ? dib_size : 0;
}
