/*
 * at3dx.c - a stand-in for the at3dx.dll 3D engine, which cannot be had.
 *
 * It is not the engine: it draws nothing and converts nothing. It holds what the program
 * hands it (flags, layers, settings) and gives it back, so that the program's own code runs
 * and shows results computed from the user's input. Built by src/NorvaNex.vbproj with gcc into
 * the program's folder as at3dx.dll, and as msvcr70.dll for _controlfp.
 * When the environment variable AT3DX_TRACE names a file, every call appends one line to it.
 */
#define _GNU_SOURCE
#include "at3dx.h"

int flags[FLAG_COUNT];

/* one line a call: line breaks inside text arguments are written as \n and \r */
void trace(const char *fmt, ...)
{
    const char *path = getenv("AT3DX_TRACE");
    FILE *fp;
    va_list ap;
    char *line, *c;
    if (!path || !*path) return;
    va_start(ap, fmt);
    if (vasprintf(&line, fmt, ap) < 0) line = NULL;
    va_end(ap);
    if (line && (fp = fopen(path, "a"))) {
        for (c = line; *c; c++)
            if (*c == '\n' || *c == '\r') fprintf(fp, "\\%c", *c == '\n' ? 'n' : 'r');
            else fputc(*c, fp);
        fputc('\n', fp);
        fclose(fp);
    }
    free(line);
}

/*
 * The program passes its byte arrays' first element with no NUL after the text. Mono lays a byte
 * array out as header, bounds pointer (NULL for a plain array) and length, then the bytes: where
 * those words say so, the read stops at the array's end, since the bytes after it are not zero.
 */
static int arrayLength(const unsigned char *p)
{
    const void *bounds = *(const void *const *)(p - 16);
    unsigned long length = *(const unsigned long *)(p - 8);
    return (bounds == NULL && length > 0 && length <= TEXT_CAP) ? (int)length : -1;
}

static void rdany(const unsigned char *p, int cap, char *out, int keepLines)
{
    int n = 0, length = p ? arrayLength(p) : -1;
    if (length >= 0 && length < cap) cap = length;
    if (p)
        for (; n < cap && p[n]; n++) {
            unsigned char c = p[n];
            if (c > 0x7E || (c < 0x20 && !(keepLines && (c == '\t' || c == '\r' || c == '\n')))) break;
            out[n] = (char)c;
        }
    out[n] = 0;
}

void rd(const unsigned char *p, int cap, char *out) { rdany(p, cap, out, 0); }
void rdtext(const unsigned char *p, int cap, char *out) { rdany(p, cap, out, 1); }

void wr(unsigned char *out, int size, const char *s)
{
    int n = (int)strlen(s);
    if (n > size - 1) n = size - 1;
    memset(out, 0, size);
    memcpy(out, s, n);
}

/* ---- start, stop, window ---- */
EXPORT int At3d_Start(void) { trace("At3d_Start"); return 1; }
EXPORT int At3d_Stop(void) { trace("At3d_Stop"); store_clear(); return 1; }
EXPORT int At3d_SetAppHandle(void *h) { trace("At3d_SetAppHandle %p", h); return 1; }
EXPORT int At3d_Size(int w, int h) { trace("At3d_Size %d %d", w, h); return 1; }
EXPORT int At3d_Position(int x, int y) { trace("At3d_Position %d %d", x, y); return 1; }
EXPORT int At3d_SetParent(void *h) { trace("At3d_SetParent %p", h); return 1; }
EXPORT int At3d_SetCaption(unsigned char *name)
{
    char s[PATH_CAP + 1];
    rd(name, PATH_CAP, s);
    trace("At3d_SetCaption \"%s\"", s);
    return 1;
}
EXPORT int At3d_Show(void) { trace("At3d_Show"); return 1; }

/* ---- flags ---- */
EXPORT int At3d_WriteFlag(int n, int v)
{
    trace("At3d_WriteFlag %d %d", n, v);
    if (n >= 0 && n < FLAG_COUNT) flags[n] = v;
    return 1;
}
EXPORT int At3d_ReadFlag(int n)
{
    int v = (n >= 0 && n < FLAG_COUNT) ? flags[n] : 0;
    trace("At3d_ReadFlag %d -> %d", n, v);
    return v;
}

/* msvcr70.dll's _controlfp, for DotNetBugFix.ResetFPCR: nothing to set here */
EXPORT unsigned int _controlfp(unsigned int n, unsigned int mask)
{
    trace("_controlfp %u %u", n, mask);
    return n & mask;
}

#include "part_store.c"
#include "part_files.c"
#include "part_settings.c"
