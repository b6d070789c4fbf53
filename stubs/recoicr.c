/* Stand-in for the recognition engine recoicr.dll, for Mono on Linux: the recognition hands on
 * to Tesseract through its C API. A session holds the characters of its recognizer file and
 * the last result until ICR_Done releases it. Strings are ANSI (char *). */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <allheaders.h>
#include <tesseract/capi.h>

/* from the user32 stand-in: the packed DIB behind a clipboard handle */
void *GlobalLock(int hMem);
size_t GlobalSize(int hMem);

#define SESSIONS 16
#define RESULT_CAPACITY 65536 /* the caller's buffer, in characters */

static struct session {
    int used, has_recognizer;
    char chars[4096]; /* the characters the recognizer file lists */
    char *text;
    int conf;
} sessions[SESSIONS];

static struct session *get(int session)
{
    return session >= 1 && session <= SESSIONS && sessions[session - 1].used ? &sessions[session - 1] : NULL;
}

static uint32_t le(const unsigned char *p, int bytes)
{
    uint32_t v = 0;
    while (bytes--)
        v = v << 8 | p[bytes];
    return v;
}

int ICR_Init(const char *name, const char *key)
{
    for (int i = 0; i < SESSIONS; i++)
        if (!sessions[i].used) {
            sessions[i].used = 1;
            return i + 1;
        }
    return 0;
}

void ICR_Done(int session)
{
    struct session *s = get(session);

    if (s) {
        free(s->text);
        memset(s, 0, sizeof *s);
    }
}

void ICR_SelectRecognizer(int session, const char *recFile)
{
    struct session *s = get(session);
    char path[4096], *c;
    size_t n = 0;
    int ch;
    FILE *f;

    if (!s)
        return;
    s->has_recognizer = 0;
    snprintf(path, sizeof path, "%s", recFile);
    for (c = path; *c; c++)
        if (*c == '\\')
            *c = '/';
    if (!(f = fopen(path, "r")))
        return;
    while ((ch = fgetc(f)) != EOF && n < sizeof s->chars - 1)
        if (ch > ' ')
            s->chars[n++] = (char)ch;
    s->chars[n] = 0;
    fclose(f);
    s->has_recognizer = 1;
}

/* Reads the packed DIB as a BMP file, its 14-byte file header put back in front. */
static int recognize(int session, int dibIn, TessPageSegMode mode)
{
    struct session *s = get(session);
    const unsigned char *dib = GlobalLock(dibIn);
    size_t size = GlobalSize(dibIn);
    unsigned char *bmp;
    uint32_t header, bits, colors, offset;
    TessBaseAPI *api;
    PIX *pix;
    char *text;
    size_t n;

    if (!s)
        return -1;
    free(s->text);
    s->text = NULL;
    s->conf = 0;
    if (!s->has_recognizer || !dib || size < 40)
        return -1;
    /* BITMAPINFOHEADER: biSize at 0, biBitCount at 14, biCompression at 16, biClrUsed at 32 */
    header = le(dib, 4);
    bits = le(dib + 14, 2);
    colors = le(dib + 32, 4) ? le(dib + 32, 4) : bits <= 8 ? 1u << bits : 0;
    /* BI_BITFIELDS after a 40-byte header: three colour masks follow it */
    offset = 14 + header + 4 * colors + (header == 40 && le(dib + 16, 4) == 3 ? 12 : 0);
    bmp = malloc(14 + size);
    memcpy(bmp, "BM", 2);
    for (int i = 0; i < 4; i++) {
        bmp[2 + i] = (unsigned char)((14 + size) >> 8 * i);
        bmp[6 + i] = 0;
        bmp[10 + i] = (unsigned char)(offset >> 8 * i);
    }
    memcpy(bmp + 14, dib, size);
    pix = pixReadMemBmp(bmp, 14 + size);
    free(bmp);
    api = TessBaseAPICreate();
    if (pix && TessBaseAPIInit3(api, NULL, "eng") == 0) {
        TessBaseAPISetPageSegMode(api, mode);
        TessBaseAPISetVariable(api, "tessedit_char_whitelist", s->chars);
        TessBaseAPISetImage2(api, pix);
        if ((text = TessBaseAPIGetUTF8Text(api))) {
            s->text = strdup(text);
            for (n = strlen(s->text); n && s->text[n - 1] == '\n'; n--)
                s->text[n - 1] = 0; /* the trailing line break */
            s->conf = TessBaseAPIMeanTextConf(api);
            TessDeleteText(text);
        }
    }
    TessBaseAPIDelete(api);
    pixDestroy(&pix);
    return s->text ? 0 : -1;
}

int ICR_RecognizeLine(int session, int dibIn, int options)
{
    return recognize(session, dibIn, PSM_SINGLE_LINE);
}

int ICR_RecognizeParagraph(int session, int dibIn, int options)
{
    return recognize(session, dibIn, PSM_SINGLE_BLOCK);
}

int ICR_GetResultLen(int session)
{
    struct session *s = get(session);

    return s && s->text ? (int)strlen(s->text) : 0;
}

void ICR_GetResultValue(int session, char *buffer)
{
    struct session *s = get(session);

    snprintf(buffer, RESULT_CAPACITY, "%s", s && s->text ? s->text : "");
}

int ICR_GetResultConfidence(int session)
{
    struct session *s = get(session);

    return s ? s->conf : 0;
}
