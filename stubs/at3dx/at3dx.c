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

/* ---- the model store ---- */
Layer **layers;
int layerCount;
static int nextId = 2; /* handles are nonzero and never 1 */

Layer *store_find(const char *name)
{
    int i;
    for (i = 0; i < layerCount; i++)
        if (strcmp(layers[i]->name, name) == 0) return layers[i];
    return NULL;
}

static void layer_free(Layer *l)
{
    free(l->v); free(l->f); free(l->uv); free(l->vnorm); free(l->vcolor); free(l->fcolor);
    free(l->flayer); free(l->v2); free(l->e2); free(l->c);
    free(l);
}

/* ---- default material: new layers start from it ---- */
static const int defI1[8] = {7, 0, 1, 1, 0, 0, 0, 0};           /* codes 100..107 */
static const float defF1[16] = {0.2f, 0, 0.8f, 0, 0.1f, 0, 0, 0.5f, 0.3f, 0, 0, 1.0f, 30.0f, 0, 0, 0};
static const float defF3[16][3] = {
    {0, 0, 0}, {0.2f, 0.2f, 0.2f}, {0, 0, 0}, {0.8f, 0.8f, 0.8f}, {0, 0, 0}, {0.1f, 0.1f, 0.1f},
    {0, 0, 0}, {0, 0, 0}, {0, 0, 0}, {0, 0, 0}, {0, 0, 0}, {0, 0, 0}, {0, 0, 0}, {0, 0, 0},
    {0, 0, 0}, {0.8f, 0.8f, 0.8f},
};

static void set_default_material(Layer *l)
{
    memcpy(l->i1, defI1, sizeof l->i1);
    memcpy(l->f1, defF1, sizeof l->f1);
    memcpy(l->f3, defF3, sizeof l->f3);
}

Layer *store_create(const char *name)
{
    Layer *l = store_find(name);
    if (l) return l;
    l = calloc(1, sizeof(Layer));
    l->id = nextId++;
    snprintf(l->name, sizeof l->name, "%s", name);
    set_default_material(l);
    layers = realloc(layers, (layerCount + 1) * sizeof(Layer *));
    layers[layerCount++] = l;
    return l;
}

void store_clear(void)
{
    int i;
    for (i = 0; i < layerCount; i++) layer_free(layers[i]);
    free(layers);
    layers = NULL;
    layerCount = 0;
}

static void grow(double mn[3], double mx[3], const double *p, int n, int *any)
{
    int i, k;
    for (i = 0; i < n; i++)
        for (k = 0; k < 3; k++) {
            double x = p[3 * i + k];
            if (!*any || x < mn[k]) mn[k] = x;
            if (!*any || x > mx[k]) mx[k] = x;
            if (k == 2) *any = 1;
        }
}

int layer_bbox(const Layer *l, double mn[3], double mx[3])
{
    int any = 0;
    grow(mn, mx, l->v, l->nv, &any);
    grow(mn, mx, l->v2, l->nv2, &any);
    grow(mn, mx, l->c, l->nc, &any);
    return any;
}

int store_bbox(double mn[3], double mx[3])
{
    int i, any = 0;
    double a[3], b[3];
    for (i = 0; i < layerCount; i++)
        if (layer_bbox(layers[i], a, b)) {
            int k;
            for (k = 0; k < 3; k++) {
                if (!any || a[k] < mn[k]) mn[k] = a[k];
                if (!any || b[k] > mx[k]) mx[k] = b[k];
            }
            any = 1;
        }
    return any;
}

static void store_remove(Layer *l)
{
    int i;
    for (i = 0; i < layerCount && layers[i] != l; i++) ;
    if (i == layerCount) return;
    memmove(layers + i, layers + i + 1, (layerCount - i - 1) * sizeof(Layer *));
    layerCount--;
    layer_free(l);
}

/* the layer a caller's name buffer names; the name read goes to n for the trace */
static Layer *lay(const unsigned char *p, char *n)
{
    rd(p, NAME_CAP, n);
    return store_find(n);
}

/* " v0 v1 ..." of k numbers, for the trace */
static const char *fmtf(const float *a, int k)
{
    static char bufs[2][512];
    static int w;
    char *buf = bufs[w ^= 1];
    int i, n = 0;
    buf[0] = 0;
    for (i = 0; i < k; i++) n += snprintf(buf + n, sizeof bufs[0] - n, " %g", a[i]);
    return buf;
}

static const char *fmtd(const double *a, int k)
{
    static char bufs[2][256];
    static int w;
    char *buf = bufs[w ^= 1];
    int i, n = 0;
    buf[0] = 0;
    for (i = 0; i < k; i++) n += snprintf(buf + n, sizeof bufs[0] - n, " %g", a[i]);
    return buf;
}

static const char *fmti(const int *a, int k)
{
    static char bufs[2][128];
    static int w;
    char *buf = bufs[w ^= 1];
    int i, n = 0;
    buf[0] = 0;
    for (i = 0; i < k; i++) n += snprintf(buf + n, sizeof bufs[0] - n, " %d", a[i]);
    return buf;
}

/* ---- layers ---- */
EXPORT void At3d_Clear(void)
{
    trace("At3d_Clear");
    store_clear();
}

EXPORT int At3d_CheckName(unsigned char *name)
{
    char n[NAME_CAP + 1];
    int i, k;
    rd(name, NAME_CAP, n);
    k = (int)strlen(n);
    for (i = 0; i < k; i++)
        if (name[i] == ' ') name[i] = '_';
    trace("At3d_CheckName \"%s\" -> \"%.*s\"", n, k, (char *)name);
    return 1;
}

EXPORT int At3d_LayerCount(void)
{
    trace("At3d_LayerCount -> %d", layerCount);
    return layerCount;
}

/* cursor 0 = the first layer; a layer's id = the one after it; 0 and "" after the last */
EXPORT int At3d_GetNextLayer(int layer, unsigned char *layerName)
{
    int i = 0;
    if (layer != 0) {
        for (i = 0; i < layerCount && layers[i]->id != layer; i++) ;
        i++;
    }
    if (i >= layerCount) {
        wr(layerName, 80, "");
        trace("At3d_GetNextLayer %d -> 0", layer);
        return 0;
    }
    wr(layerName, 80, layers[i]->name);
    trace("At3d_GetNextLayer %d -> %d \"%s\"", layer, layers[i]->id, layers[i]->name);
    return layers[i]->id;
}

EXPORT int At3d_CreateLayer(unsigned char *layerName)
{
    char n[NAME_CAP + 1];
    Layer *l;
    rd(layerName, NAME_CAP, n);
    l = store_create(n);
    trace("At3d_CreateLayer \"%s\" -> %d", n, l->id);
    return l->id;
}

EXPORT int At3d_DeleteLayer(unsigned char *layerName)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    if (l) store_remove(l);
    trace("At3d_DeleteLayer \"%s\" -> %d", n, l != NULL);
    return l != NULL;
}

EXPORT int At3d_SetLayerTransform(unsigned char *layerName, float *arrayPtr)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    if (l) memcpy(l->transform, arrayPtr, sizeof l->transform);
    trace("At3d_SetLayerTransform \"%s\"%s -> %d", n, fmtf(arrayPtr, 16), l != NULL);
    return l != NULL;
}

EXPORT int At3d_GetLayerParent(unsigned char *layerName, unsigned char *parentName)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    wr(parentName, 80, l ? l->parent : "");
    trace("At3d_GetLayerParent \"%s\" -> %d \"%s\"", n, l != NULL, l ? l->parent : "");
    return l != NULL;
}

EXPORT int At3d_SetLayerParent(unsigned char *layerName, unsigned char *parentName)
{
    char n[NAME_CAP + 1], p[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    rd(parentName, NAME_CAP, p);
    if (l) strcpy(l->parent, p);
    trace("At3d_SetLayerParent \"%s\" \"%s\" -> %d", n, p, l != NULL);
    return l != NULL;
}

EXPORT int At3d_GetLayerPivotPoint(unsigned char *layerName, double *arrayPtr)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    if (l) memcpy(arrayPtr, l->pivot, sizeof l->pivot);
    trace("At3d_GetLayerPivotPoint \"%s\" -> %d%s", n, l != NULL, l ? fmtd(l->pivot, 3) : "");
    return l != NULL;
}

EXPORT int At3d_SetLayerPivotPoint(unsigned char *layerName, double *arrayPtr)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    if (l) memcpy(l->pivot, arrayPtr, sizeof l->pivot);
    trace("At3d_SetLayerPivotPoint \"%s\"%s -> %d", n, fmtd(arrayPtr, 3), l != NULL);
    return l != NULL;
}

EXPORT void At3d_TransferDone(void) { trace("At3d_TransferDone"); }
EXPORT int At3d_TransferFrom_Start(int typeFlag)
{
    trace("At3d_TransferFrom_Start %d -> %d", typeFlag, typeFlag);
    return typeFlag;
}

EXPORT void At3d_TransferFrom_Stop(void) { trace("At3d_TransferFrom_Stop"); }

/* counts: cloud vertices, 2D vertices, mesh vertices, 2D edges, triangles; then
 * min x, max x, min y, max y, min z, max z */
EXPORT int At3d_Get_Layer_MinMax(unsigned char *layerName, int *countsArrayPtr, double *minMaxArrayPtr)
{
    char n[NAME_CAP + 1];
    double mn[3] = {0, 0, 0}, mx[3] = {0, 0, 0};
    int k;
    Layer *l = lay(layerName, n);
    if (!l) {
        trace("At3d_Get_Layer_MinMax \"%s\" -> 0", n);
        return 0;
    }
    countsArrayPtr[0] = l->nc;
    countsArrayPtr[1] = l->nv2;
    countsArrayPtr[2] = l->nv;
    countsArrayPtr[3] = l->ne2;
    countsArrayPtr[4] = l->nf;
    layer_bbox(l, mn, mx);
    for (k = 0; k < 3; k++) {
        minMaxArrayPtr[2 * k] = mn[k];
        minMaxArrayPtr[2 * k + 1] = mx[k];
    }
    trace("At3d_Get_Layer_MinMax \"%s\" -> 1%s%s", n, fmti(countsArrayPtr, 5), fmtd(minMaxArrayPtr, 6));
    return 1;
}

/* ---- vertices: kind 0 mesh, 1 2D, 2 cloud; 3 doubles a vertex ---- */
static int *vx_n(Layer *l, int kind) { return kind == 0 ? &l->nv : kind == 1 ? &l->nv2 : &l->nc; }
static double **vx_a(Layer *l, int kind) { return kind == 0 ? &l->v : kind == 1 ? &l->v2 : &l->c; }

static int vx_count(const char *fn, unsigned char *name, int kind)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(name, n);
    int c = l ? *vx_n(l, kind) : 0;
    trace("%s \"%s\" -> %d", fn, n, c);
    return c;
}

static int vx_alloc(const char *fn, unsigned char *name, int kind, int count)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(name, n);
    int ok = l && count >= 0;
    if (ok) {
        double **a = vx_a(l, kind);
        free(*a);
        *a = count ? calloc(count * 3, sizeof(double)) : NULL;
        *vx_n(l, kind) = count;
        if (kind == 1) { free(l->e2); l->e2 = NULL; l->ne2 = 0; }
    }
    trace("%s \"%s\" %d -> %d", fn, n, count, ok);
    return ok;
}

/* one vertex (pos >= 0) or the first count (pos < 0), from doubles d or floats f */
static int vx_set(const char *fn, int pos, unsigned char *name, int kind, int count, const double *d, const float *f)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(name, n);
    int i, first = pos < 0 ? 0 : pos, ok = l && first >= 0 && count >= 0 && first + count <= *vx_n(l, kind);
    if (ok)
        for (i = 0; i < 3 * count; i++) (*vx_a(l, kind))[3 * first + i] = d ? d[i] : f[i];
    if (pos < 0) trace("%s \"%s\" %d -> %d", fn, n, count, ok);
    else trace("%s %d \"%s\"%s -> %d", fn, pos, n, d ? fmtd(d, 3) : fmtf(f, 3), ok);
    return ok;
}

static int vx_get(const char *fn, int pos, unsigned char *name, int kind, int count, double *d, float *f)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(name, n);
    int i, first = pos < 0 ? 0 : pos, ok = l && first >= 0 && count >= 0 && first + count <= *vx_n(l, kind);
    if (ok)
        for (i = 0; i < 3 * count; i++) {
            double x = (*vx_a(l, kind))[3 * first + i];
            if (d) d[i] = x; else f[i] = (float)x;
        }
    if (pos < 0) trace("%s \"%s\" %d -> %d", fn, n, count, ok);
    else trace("%s %d \"%s\" -> %d%s", fn, pos, n, ok, !ok ? "" : d ? fmtd(d, 3) : fmtf(f, 3));
    return ok;
}

EXPORT int At3d_VertexCount(unsigned char *n) { return vx_count(__func__, n, 0); }
EXPORT int At3d_2DVertexCount(unsigned char *n) { return vx_count(__func__, n, 1); }
EXPORT int At3d_CloudVertexCount(unsigned char *n) { return vx_count(__func__, n, 2); }
EXPORT int At3d_AllocVertexs(unsigned char *n, int c) { return vx_alloc(__func__, n, 0, c); }
EXPORT int At3d_2DAllocVertexs(unsigned char *n, int c) { return vx_alloc(__func__, n, 1, c); }
EXPORT int At3d_CloudAllocVertexs(unsigned char *n, int c) { return vx_alloc(__func__, n, 2, c); }

EXPORT int At3d_SetVertex(int i, unsigned char *n, double *p) { return vx_set(__func__, i, n, 0, 1, p, NULL); }
EXPORT int At3d_SetFloatVertex(int i, unsigned char *n, float *p) { return vx_set(__func__, i, n, 0, 1, NULL, p); }
EXPORT int At3d_SetAllVertices(unsigned char *n, int c, double *p) { return vx_set(__func__, -1, n, 0, c, p, NULL); }
EXPORT int At3d_SetAllFloatVertices(unsigned char *n, int c, float *p) { return vx_set(__func__, -1, n, 0, c, NULL, p); }
EXPORT int At3d_2DSetVertex(int i, unsigned char *n, double *p) { return vx_set(__func__, i, n, 1, 1, p, NULL); }
EXPORT int At3d_2DSetFloatVertex(int i, unsigned char *n, float *p) { return vx_set(__func__, i, n, 1, 1, NULL, p); }
EXPORT int At3d_2DSetAllVertices(unsigned char *n, int c, double *p) { return vx_set(__func__, -1, n, 1, c, p, NULL); }
EXPORT int At3d_2DSetAllFloatVertices(unsigned char *n, int c, float *p) { return vx_set(__func__, -1, n, 1, c, NULL, p); }
EXPORT int At3d_CloudSetVertex(int i, unsigned char *n, double *p) { return vx_set(__func__, i, n, 2, 1, p, NULL); }
EXPORT int At3d_CloudSetFloatVertex(int i, unsigned char *n, float *p) { return vx_set(__func__, i, n, 2, 1, NULL, p); }
EXPORT int At3d_CloudSetAllVertices(unsigned char *n, int c, double *p) { return vx_set(__func__, -1, n, 2, c, p, NULL); }
EXPORT int At3d_CloudSetAllFloatVertices(unsigned char *n, int c, float *p) { return vx_set(__func__, -1, n, 2, c, NULL, p); }

EXPORT int At3d_GetVertex(int i, unsigned char *n, double *p) { return vx_get(__func__, i, n, 0, 1, p, NULL); }
EXPORT int At3d_GetFloatVertex(int i, unsigned char *n, float *p) { return vx_get(__func__, i, n, 0, 1, NULL, p); }
EXPORT int At3d_GetAllVertices(unsigned char *n, int c, double *p) { return vx_get(__func__, -1, n, 0, c, p, NULL); }
EXPORT int At3d_GetAllFloatVertices(unsigned char *n, int c, float *p) { return vx_get(__func__, -1, n, 0, c, NULL, p); }
EXPORT int At3d_2DGetVertex(int i, unsigned char *n, double *p) { return vx_get(__func__, i, n, 1, 1, p, NULL); }
EXPORT int At3d_2DGetFloatVertex(int i, unsigned char *n, float *p) { return vx_get(__func__, i, n, 1, 1, NULL, p); }
EXPORT int At3d_2DGetAllVertices(unsigned char *n, int c, double *p) { return vx_get(__func__, -1, n, 1, c, p, NULL); }
EXPORT int At3d_2DGetAllFloatVertices(unsigned char *n, int c, float *p) { return vx_get(__func__, -1, n, 1, c, NULL, p); }
EXPORT int At3d_CloudGetVertex(int i, unsigned char *n, double *p) { return vx_get(__func__, i, n, 2, 1, p, NULL); }
EXPORT int At3d_CloudGetFloatVertex(int i, unsigned char *n, float *p) { return vx_get(__func__, i, n, 2, 1, NULL, p); }
EXPORT int At3d_CloudGetAllVertices(unsigned char *n, int c, double *p) { return vx_get(__func__, -1, n, 2, c, p, NULL); }
EXPORT int At3d_CloudGetAllFloatVertices(unsigned char *n, int c, float *p) { return vx_get(__func__, -1, n, 2, c, NULL, p); }

/* ---- faces (3 indices) and 2D edges (2 indices) ---- */
static int ix_count(const char *fn, unsigned char *name, int edges)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(name, n);
    int c = l ? (edges ? l->ne2 : l->nf) : 0;
    trace("%s \"%s\" -> %d", fn, n, c);
    return c;
}

static int ix_alloc(const char *fn, unsigned char *name, int edges, int count)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(name, n);
    int ok = l && count >= 0;
    if (ok && edges) {
        free(l->e2);
        l->e2 = count ? calloc(count * 2, sizeof(int)) : NULL;
        l->ne2 = count;
    } else if (ok) {
        free(l->f); free(l->uv); free(l->vnorm); free(l->vcolor); free(l->fcolor); free(l->flayer);
        l->uv = l->vnorm = l->vcolor = l->fcolor = NULL;
        l->flayer = NULL;
        l->f = count ? calloc(count * 3, sizeof(int)) : NULL;
        l->nf = count;
    }
    trace("%s \"%s\" %d -> %d", fn, n, count, ok);
    return ok;
}

/* one (pos >= 0) or the first count (pos < 0) faces or edges, into (get) or from the caller */
static int ix_io(const char *fn, int pos, unsigned char *name, int edges, int count, int *p, int get)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(name, n);
    int k = edges ? 2 : 3, first = pos < 0 ? 0 : pos;
    int ok = l && first >= 0 && count >= 0 && first + count <= (edges ? l->ne2 : l->nf);
    if (ok) {
        int *a = (edges ? l->e2 : l->f) + k * first;
        if (get) memcpy(p, a, k * count * sizeof(int));
        else memcpy(a, p, k * count * sizeof(int));
    }
    if (pos < 0) trace("%s \"%s\" %d -> %d", fn, n, count, ok);
    else if (get) trace("%s %d \"%s\" -> %d%s", fn, pos, n, ok, ok ? fmti(p, k) : "");
    else trace("%s %d \"%s\"%s -> %d", fn, pos, n, fmti(p, k), ok);
    return ok;
}

EXPORT int At3d_FaceCount(unsigned char *n) { return ix_count(__func__, n, 0); }
EXPORT int At3d_2DEdgeCount(unsigned char *n) { return ix_count(__func__, n, 1); }
EXPORT int At3d_AllocFaces(unsigned char *n, int c) { return ix_alloc(__func__, n, 0, c); }
EXPORT int At3d_2DAllocEdges(unsigned char *n, int c) { return ix_alloc(__func__, n, 1, c); }
EXPORT int At3d_GetFace(int i, unsigned char *n, int *p) { return ix_io(__func__, i, n, 0, 1, p, 1); }
EXPORT int At3d_GetAllFaces(unsigned char *n, int c, int *p) { return ix_io(__func__, -1, n, 0, c, p, 1); }
EXPORT int At3d_SetFace(int i, unsigned char *n, int *p) { return ix_io(__func__, i, n, 0, 1, p, 0); }
EXPORT int At3d_SetAllFaces(unsigned char *n, int c, int *p) { return ix_io(__func__, -1, n, 0, c, p, 0); }
EXPORT int At3d_2DGetEdge(int i, unsigned char *n, int *p) { return ix_io(__func__, i, n, 1, 1, p, 1); }
EXPORT int At3d_2DGetAllEdges(unsigned char *n, int c, int *p) { return ix_io(__func__, -1, n, 1, c, p, 1); }
EXPORT int At3d_2DSetEdge(int i, unsigned char *n, int *p) { return ix_io(__func__, i, n, 1, 1, p, 0); }
EXPORT int At3d_2DSetAllEdges(unsigned char *n, int c, int *p) { return ix_io(__func__, -1, n, 1, c, p, 0); }

/* ---- per-face data: kind 0 uv (6 floats), 1 vertex normals (9), 2 vertex colours (12),
 * 3 face colour (3) ---- */
static const int pfK[4] = {6, 9, 12, 3};
static float **pf_a(Layer *l, int kind)
{
    return kind == 0 ? &l->uv : kind == 1 ? &l->vnorm : kind == 2 ? &l->vcolor : &l->fcolor;
}

/* present: 0 for a layer without faces */
static int pf_present(const char *fn, unsigned char *name, int kind)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(name, n);
    int r = l && l->nf > 0 && *pf_a(l, kind) != NULL;
    trace("%s \"%s\" -> %d", fn, n, r);
    return r;
}

/* one face (pos >= 0) or the first count (pos < 0); set allocates the data on first use.
 * flip (normals only, -1 elsewhere) is recorded; normals go as given. */
static int pf_io(const char *fn, int pos, unsigned char *name, int kind, int count, float *p, int get, int flip)
{
    char n[NAME_CAP + 1], fl[16] = "";
    Layer *l = lay(name, n);
    int k = pfK[kind], first = pos < 0 ? 0 : pos;
    int ok = l && first >= 0 && count >= 0 && first + count <= l->nf && (!get || *pf_a(l, kind));
    if (ok) {
        float **a = pf_a(l, kind);
        if (!*a) *a = calloc(l->nf * k, sizeof(float));
        if (get) memcpy(p, *a + k * first, k * count * sizeof(float));
        else memcpy(*a + k * first, p, k * count * sizeof(float));
    }
    if (flip >= 0) snprintf(fl, sizeof fl, " %d", flip);
    if (pos < 0) trace("%s \"%s\" %d%s -> %d", fn, n, count, fl, ok);
    else if (get) trace("%s %d \"%s\"%s -> %d%s", fn, pos, n, fl, ok, ok ? fmtf(p, k) : "");
    else trace("%s %d \"%s\"%s%s -> %d", fn, pos, n, fmtf(p, k), fl, ok);
    return ok;
}

EXPORT int At3d_UVPresent(unsigned char *n) { return pf_present(__func__, n, 0); }
EXPORT int At3d_VertNormPresent(unsigned char *n) { return pf_present(__func__, n, 1); }
EXPORT int At3d_VertColorPresent(unsigned char *n) { return pf_present(__func__, n, 2); }
EXPORT int At3d_GetUV_Face(int i, unsigned char *n, float *p) { return pf_io(__func__, i, n, 0, 1, p, 1, -1); }
EXPORT int At3d_GetUV_AllFaces(unsigned char *n, int c, float *p) { return pf_io(__func__, -1, n, 0, c, p, 1, -1); }
EXPORT int At3d_SetUV_Face(int i, unsigned char *n, float *p) { return pf_io(__func__, i, n, 0, 1, p, 0, -1); }
EXPORT int At3d_SetUV_AllFaces(unsigned char *n, int c, float *p) { return pf_io(__func__, -1, n, 0, c, p, 0, -1); }
EXPORT int At3d_GetVertColor_Face(int i, unsigned char *n, float *p) { return pf_io(__func__, i, n, 2, 1, p, 1, -1); }
EXPORT int At3d_GetVertColor_AllFaces(unsigned char *n, int c, float *p) { return pf_io(__func__, -1, n, 2, c, p, 1, -1); }
EXPORT int At3d_SetVertColor_Face(int i, unsigned char *n, float *p) { return pf_io(__func__, i, n, 2, 1, p, 0, -1); }
EXPORT int At3d_SetVertColor_AllFaces(unsigned char *n, int c, float *p) { return pf_io(__func__, -1, n, 2, c, p, 0, -1); }
EXPORT int At3d_GetFaceColor(int i, unsigned char *n, float *p) { return pf_io(__func__, i, n, 3, 1, p, 1, -1); }
EXPORT int At3d_GetAllFaceColors(unsigned char *n, int c, float *p) { return pf_io(__func__, -1, n, 3, c, p, 1, -1); }
EXPORT int At3d_SetFaceColor(int i, unsigned char *n, float *p) { return pf_io(__func__, i, n, 3, 1, p, 0, -1); }
EXPORT int At3d_SetAllFaceColors(unsigned char *n, int c, float *p) { return pf_io(__func__, -1, n, 3, c, p, 0, -1); }
EXPORT int At3d_GetVertNorm_Face(int i, unsigned char *n, float *p, int f) { return pf_io(__func__, i, n, 1, 1, p, 1, f); }
EXPORT int At3d_GetVertNorm_AllFaces(unsigned char *n, int c, float *p, int f) { return pf_io(__func__, -1, n, 1, c, p, 1, f); }
EXPORT int At3d_SetVertNorm_Face(int i, unsigned char *n, float *p, int f) { return pf_io(__func__, i, n, 1, 1, p, 0, f); }
EXPORT int At3d_SetVertNorm_AllFaces(unsigned char *n, int c, float *p, int f) { return pf_io(__func__, -1, n, 1, c, p, 0, f); }

/* ---- the _Array forms, derived from the per-face data: one entry per face corner, so
 * face i uses entries 3i, 3i+1, 3i+2 ---- */
static int ar_count(const char *fn, unsigned char *name, int kind)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(name, n);
    int c = l && l->nf > 0 && (kind < 0 || *pf_a(l, kind)) ? 3 * l->nf : 0;
    trace("%s \"%s\" -> %d", fn, n, c);
    return c;
}

/* the first count entries of kind's data (uv 2, normal 3, colour 4 floats an entry) */
static int ar_get(const char *fn, unsigned char *name, int kind, int count, float *p, int flip)
{
    char n[NAME_CAP + 1], fl[16] = "";
    Layer *l = lay(name, n);
    int ok = l && *pf_a(l, kind) && count >= 0 && count <= 3 * l->nf;
    if (ok) memcpy(p, *pf_a(l, kind), count * pfK[kind] / 3 * sizeof(float));
    if (flip >= 0) snprintf(fl, sizeof fl, " %d", flip);
    trace("%s \"%s\" %d%s -> %d", fn, n, count, fl, ok);
    return ok;
}

/* entry indices of one face (pos >= 0) or of the first count faces (pos < 0) */
static int ar_face(const char *fn, int pos, unsigned char *name, int count, int *p)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(name, n);
    int i, first = pos < 0 ? 0 : pos, ok = l && first >= 0 && count >= 0 && first + count <= l->nf;
    if (ok)
        for (i = 0; i < 3 * count; i++) p[i] = 3 * first + i;
    if (pos < 0) trace("%s \"%s\" %d -> %d", fn, n, count, ok);
    else trace("%s %d \"%s\" -> %d%s", fn, pos, n, ok, ok ? fmti(p, 3) : "");
    return ok;
}

EXPORT int At3d_UV_Array_Count(unsigned char *n) { return ar_count(__func__, n, 0); }
EXPORT int At3d_VertNorm_Array_Count(unsigned char *n) { return ar_count(__func__, n, 1); }
EXPORT int At3d_VertColor_Array_Count(unsigned char *n) { return ar_count(__func__, n, 2); }
EXPORT int At3d_XYZ_UV_Array_Count(unsigned char *n) { return ar_count(__func__, n, -1); }
EXPORT int At3d_GetUV_Array(unsigned char *n, int c, float *p) { return ar_get(__func__, n, 0, c, p, -1); }
EXPORT int At3d_GetVertNorm_Array(unsigned char *n, int c, float *p, int f) { return ar_get(__func__, n, 1, c, p, f); }
EXPORT int At3d_GetVertColor_Array(unsigned char *n, int c, float *p) { return ar_get(__func__, n, 2, c, p, -1); }
EXPORT int At3d_GetUV_Array_Face(int i, unsigned char *n, int *p) { return ar_face(__func__, i, n, 1, p); }
EXPORT int At3d_GetUV_Array_AllFaces(unsigned char *n, int c, int *p) { return ar_face(__func__, -1, n, c, p); }
EXPORT int At3d_GetVertNorm_Array_Face(int i, unsigned char *n, int *p) { return ar_face(__func__, i, n, 1, p); }
EXPORT int At3d_GetVertNorm_Array_AllFaces(unsigned char *n, int c, int *p) { return ar_face(__func__, -1, n, c, p); }
EXPORT int At3d_GetVertColor_Array_Face(int i, unsigned char *n, int *p) { return ar_face(__func__, i, n, 1, p); }
EXPORT int At3d_GetVertColor_Array_AllFaces(unsigned char *n, int c, int *p) { return ar_face(__func__, -1, n, c, p); }
EXPORT int At3d_GetXYZ_UV_Array_Face(int i, unsigned char *n, int *p) { return ar_face(__func__, i, n, 1, p); }
EXPORT int At3d_GetXYZ_UV_Array_AllFaces(unsigned char *n, int c, int *p) { return ar_face(__func__, -1, n, c, p); }

/* entry pos: the corner's vertex and its uv (0, 0 without uv) */
static int xyzuv_get(const char *fn, int pos, unsigned char *name, double *d, float *f, float *uv)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(name, n);
    int k, ok = l && pos >= 0 && pos < 3 * l->nf && l->f[pos] >= 0 && l->f[pos] < l->nv;
    if (ok) {
        for (k = 0; k < 3; k++) {
            double x = l->v[3 * l->f[pos] + k];
            if (d) d[k] = x; else f[k] = (float)x;
        }
        uv[0] = l->uv ? l->uv[2 * pos] : 0;
        uv[1] = l->uv ? l->uv[2 * pos + 1] : 0;
        trace("%s %d \"%s\" -> 1%s%s", fn, pos, n, d ? fmtd(d, 3) : fmtf(f, 3), fmtf(uv, 2));
    } else trace("%s %d \"%s\" -> 0", fn, pos, n);
    return ok;
}

EXPORT int At3d_GetXYZ_UV_Array(int i, unsigned char *n, double *xyz, float *uv) { return xyzuv_get(__func__, i, n, xyz, NULL, uv); }
EXPORT int At3d_GetFloatXYZ_UV_Array(int i, unsigned char *n, float *xyz, float *uv) { return xyzuv_get(__func__, i, n, NULL, xyz, uv); }

/* ---- materials: I1 codes 100..107, F1 and F3 codes 0..15 ---- */
EXPORT int At3d_GetDefaultMaterial_I1(int flagType, int *valuePtr)
{
    int ok = flagType >= 100 && flagType < 108;
    if (ok) *valuePtr = defI1[flagType - 100];
    trace("At3d_GetDefaultMaterial_I1 %d -> %d %d", flagType, ok, ok ? *valuePtr : 0);
    return ok;
}

EXPORT int At3d_GetDefaultMaterial_F1(int flagType, float *valuePtr)
{
    int ok = flagType >= 0 && flagType < 16;
    if (ok) *valuePtr = defF1[flagType];
    trace("At3d_GetDefaultMaterial_F1 %d -> %d %g", flagType, ok, ok ? *valuePtr : 0);
    return ok;
}

EXPORT int At3d_GetDefaultMaterial_F3(int flagType, float *arrayPtr)
{
    int ok = flagType >= 0 && flagType < 16;
    if (ok) memcpy(arrayPtr, defF3[flagType], 3 * sizeof(float));
    trace("At3d_GetDefaultMaterial_F3 %d -> %d%s", flagType, ok, ok ? fmtf(arrayPtr, 3) : "");
    return ok;
}

EXPORT int At3d_GetMaterial_I1(unsigned char *layerName, int flagType, int *valuePtr)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    int ok = l && flagType >= 100 && flagType < 108;
    if (ok) *valuePtr = l->i1[flagType - 100];
    trace("At3d_GetMaterial_I1 \"%s\" %d -> %d %d", n, flagType, ok, ok ? *valuePtr : 0);
    return ok;
}

EXPORT int At3d_SetMaterial_I1(unsigned char *layerName, int flagType, int flagValue)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    int ok = l && flagType >= 100 && flagType < 108;
    if (ok) l->i1[flagType - 100] = flagValue;
    trace("At3d_SetMaterial_I1 \"%s\" %d %d -> %d", n, flagType, flagValue, ok);
    return ok;
}

EXPORT int At3d_GetMaterial_F1(unsigned char *layerName, int flagType, float *valuePtr)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    int ok = l && flagType >= 0 && flagType < 16;
    if (ok) *valuePtr = l->f1[flagType];
    trace("At3d_GetMaterial_F1 \"%s\" %d -> %d %g", n, flagType, ok, ok ? *valuePtr : 0);
    return ok;
}

EXPORT int At3d_SetMaterial_F1(unsigned char *layerName, int flagType, float flagValue)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    int ok = l && flagType >= 0 && flagType < 16;
    if (ok) l->f1[flagType] = flagValue;
    trace("At3d_SetMaterial_F1 \"%s\" %d %g -> %d", n, flagType, flagValue, ok);
    return ok;
}

EXPORT int At3d_GetMaterial_F3(unsigned char *layerName, int flagType, float *arrayPtr)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    int ok = l && flagType >= 0 && flagType < 16;
    if (ok) memcpy(arrayPtr, l->f3[flagType], 3 * sizeof(float));
    trace("At3d_GetMaterial_F3 \"%s\" %d -> %d%s", n, flagType, ok, ok ? fmtf(arrayPtr, 3) : "");
    return ok;
}

EXPORT int At3d_SetMaterial_F3(unsigned char *layerName, int flagType, float *arrayPtr)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    int ok = l && flagType >= 0 && flagType < 16;
    if (ok) memcpy(l->f3[flagType], arrayPtr, 3 * sizeof(float));
    trace("At3d_SetMaterial_F3 \"%s\" %d%s -> %d", n, flagType, fmtf(arrayPtr, 3), ok);
    return ok;
}

/* texture (mask = 0) or mask name: "" when none */
static int tex_get(const char *fn, unsigned char *name, unsigned char *out, int mask)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(name, n);
    const char *t = l ? (mask ? l->mask : l->texture) : "";
    wr(out, 260, t);
    trace("%s \"%s\" -> %d \"%s\"", fn, n, l != NULL, t);
    return l != NULL;
}

static int tex_set(const char *fn, unsigned char *name, unsigned char *in, int mask)
{
    char n[NAME_CAP + 1], t[PATH_CAP + 1];
    Layer *l = lay(name, n);
    rd(in, PATH_CAP, t);
    if (l) strcpy(mask ? l->mask : l->texture, t);
    trace("%s \"%s\" \"%s\" -> %d", fn, n, t, l != NULL);
    return l != NULL;
}

EXPORT int At3d_GetTextureName(unsigned char *n, unsigned char *t) { return tex_get(__func__, n, t, 0); }
EXPORT int At3d_SetTextureName(unsigned char *n, unsigned char *t) { return tex_set(__func__, n, t, 0); }
EXPORT int At3d_GetMaskName(unsigned char *n, unsigned char *t) { return tex_get(__func__, n, t, 1); }
EXPORT int At3d_SetMaskName(unsigned char *n, unsigned char *t) { return tex_set(__func__, n, t, 1); }

/* ---- merging and splitting ---- */
/* grow a per-face array from oldn to newn faces of size bytes, zero-filled; NULL stays NULL
 * unless force */
static void *pf_grow(void *a, int oldn, int newn, int size, int force)
{
    if (!a) return force ? calloc(newn + 1, size) : NULL;
    a = realloc(a, (newn + 1) * size);
    memset((char *)a + oldn * size, 0, (newn - oldn) * size);
    return a;
}

/* append to dst the faces of src with sel[i] set (all when sel is NULL) and the vertices they
 * use (all vertices when sel is NULL), re-indexed, with their per-face data */
static void take_faces(Layer *dst, const Layer *src, const char *sel)
{
    int *map = malloc((src->nv + 1) * sizeof(int));
    int i, k, nv = 0, nf = 0, f0 = dst->nf;
    for (i = 0; i < src->nv; i++) map[i] = sel ? -1 : nv++;
    for (i = 0; i < src->nf; i++)
        if (!sel || sel[i]) {
            nf++;
            for (k = 0; k < 3; k++) {
                int v = src->f[3 * i + k];
                if (v >= 0 && v < src->nv && map[v] < 0) map[v] = nv++;
            }
        }
    dst->v = realloc(dst->v, (dst->nv + nv + 1) * 3 * sizeof(double));
    for (i = 0; i < src->nv; i++)
        if (map[i] >= 0) memcpy(dst->v + 3 * (dst->nv + map[i]), src->v + 3 * i, 3 * sizeof(double));
    dst->f = realloc(dst->f, (f0 + nf + 1) * 3 * sizeof(int));
    for (k = 0; k < 4; k++)
        *pf_a(dst, k) = pf_grow(*pf_a(dst, k), f0, f0 + nf, pfK[k] * sizeof(float), *pf_a((Layer *)src, k) != NULL);
    dst->flayer = pf_grow(dst->flayer, f0, f0 + nf, sizeof(int), src->flayer != NULL);
    for (i = 0, nf = f0; i < src->nf; i++)
        if (!sel || sel[i]) {
            for (k = 0; k < 3; k++) {
                int v = src->f[3 * i + k];
                dst->f[3 * nf + k] = v >= 0 && v < src->nv ? dst->nv + map[v] : 0;
            }
            for (k = 0; k < 4; k++)
                if (*pf_a((Layer *)src, k))
                    memcpy(*pf_a(dst, k) + pfK[k] * nf, *pf_a((Layer *)src, k) + pfK[k] * i, pfK[k] * sizeof(float));
            if (src->flayer) dst->flayer[nf] = src->flayer[i];
            nf++;
        }
    dst->nv += nv;
    dst->nf = nf;
    free(map);
}

/* append src's 2D lines and cloud to dst */
static void take_lines_cloud(Layer *dst, const Layer *src)
{
    int i;
    dst->v2 = realloc(dst->v2, (dst->nv2 + src->nv2 + 1) * 3 * sizeof(double));
    memcpy(dst->v2 + 3 * dst->nv2, src->v2 ? src->v2 : dst->v2, 3 * src->nv2 * sizeof(double));
    dst->e2 = realloc(dst->e2, (dst->ne2 + src->ne2 + 1) * 2 * sizeof(int));
    for (i = 0; i < 2 * src->ne2; i++) dst->e2[2 * dst->ne2 + i] = src->e2[i] + dst->nv2;
    dst->nv2 += src->nv2;
    dst->ne2 += src->ne2;
    dst->c = realloc(dst->c, (dst->nc + src->nc + 1) * 3 * sizeof(double));
    memcpy(dst->c + 3 * dst->nc, src->c ? src->c : dst->c, 3 * src->nc * sizeof(double));
    dst->nc += src->nc;
}

/* keep only l's faces with sel[i] set (and the vertices they use) */
static void keep_faces(Layer *l, const char *sel)
{
    Layer t;
    memset(&t, 0, sizeof t);
    take_faces(&t, l, sel);
    free(l->v); free(l->f); free(l->uv); free(l->vnorm); free(l->vcolor); free(l->fcolor); free(l->flayer);
    l->nv = t.nv; l->v = t.v; l->nf = t.nf; l->f = t.f;
    l->uv = t.uv; l->vnorm = t.vnorm; l->vcolor = t.vcolor; l->fcolor = t.fcolor; l->flayer = t.flayer;
}

static int same_material(const Layer *a, const Layer *b)
{
    return !memcmp(a->i1, b->i1, sizeof a->i1) && !memcmp(a->f1, b->f1, sizeof a->f1) &&
           !memcmp(a->f3, b->f3, sizeof a->f3) && !strcmp(a->texture, b->texture) && !strcmp(a->mask, b->mask);
}

/* 1: all layers into the first; 2: layers of the same material into the first of them */
EXPORT void At3d_MergeObjects(int flag)
{
    int i, j;
    for (i = 0; i < layerCount; i++)
        for (j = i + 1; j < layerCount; )
            if (flag == 1 || (flag == 2 && same_material(layers[i], layers[j]))) {
                take_faces(layers[i], layers[j], NULL);
                take_lines_cloud(layers[i], layers[j]);
                store_remove(layers[j]);
            } else j++;
    trace("At3d_MergeObjects %d -> %d layers", flag, layerCount);
}

/* a layer's mark colour, distinct for each layer id */
static void mark_layer(Layer *l)
{
    int i;
    free(l->fcolor);
    l->fcolor = l->nf ? malloc(l->nf * 3 * sizeof(float)) : NULL;
    for (i = 0; i < l->nf; i++) {
        l->fcolor[3 * i] = (l->id & 255) / 255.0f;
        l->fcolor[3 * i + 1] = ((l->id >> 8) & 255) / 255.0f;
        l->fcolor[3 * i + 2] = ((l->id >> 16) & 255) / 255.0f;
    }
}

EXPORT void At3d_MarkObjectFaceColor(void)
{
    int i;
    for (i = 0; i < layerCount; i++) mark_layer(layers[i]);
    trace("At3d_MarkObjectFaceColor");
}

EXPORT void At3d_MarkFaceColor(unsigned char *layerName)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    if (l) mark_layer(l);
    trace("At3d_MarkFaceColor \"%s\"", n);
}

/* a new layer for part k of l, with l's material */
static Layer *part_layer(const Layer *l, int k)
{
    char n[NAME_CAP + 1];
    Layer *p;
    snprintf(n, sizeof n, "%.68s_%d", l->name, k);
    p = store_create(n);
    memcpy(p->i1, l->i1, sizeof p->i1);
    memcpy(p->f1, l->f1, sizeof p->f1);
    memcpy(p->f3, l->f3, sizeof p->f3);
    strcpy(p->texture, l->texture);
    strcpy(p->mask, l->mask);
    return p;
}

/* the faces of the first colour stay; each other colour goes to a new layer "name_2", ... */
EXPORT void At3d_DivideFaceColors(unsigned char *layerName)
{
    char n[NAME_CAP + 1], *sel;
    Layer *l = lay(layerName, n);
    int i, j, parts = 1;
    if (!l || !l->fcolor || !l->nf) {
        trace("At3d_DivideFaceColors \"%s\" -> 0", n);
        return;
    }
    sel = malloc(l->nf);
    for (i = 0; i < l->nf; i++) sel[i] = !memcmp(l->fcolor + 3 * i, l->fcolor, 3 * sizeof(float));
    for (i = 0; i < l->nf; i++)
        if (!sel[i]) {
            char *part = calloc(l->nf, 1);
            for (j = i; j < l->nf; j++)
                if (!sel[j] && !memcmp(l->fcolor + 3 * j, l->fcolor + 3 * i, 3 * sizeof(float))) part[j] = sel[j] = 1;
            take_faces(part_layer(l, ++parts), l, part);
            free(part);
        }
    for (i = 0; i < l->nf; i++) sel[i] = !memcmp(l->fcolor + 3 * i, l->fcolor, 3 * sizeof(float));
    keep_faces(l, sel);
    free(sel);
    trace("At3d_DivideFaceColors \"%s\" -> %d", n, parts);
}

EXPORT int At3d_SetFaceLayerPointer(int position, unsigned char *layerName, int layerPtr)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    int ok = l && position >= 0 && position < l->nf;
    if (ok) {
        if (!l->flayer) l->flayer = calloc(l->nf, sizeof(int));
        l->flayer[position] = layerPtr;
    }
    trace("At3d_SetFaceLayerPointer %d \"%s\" %d -> %d", position, n, layerPtr, ok);
    return ok;
}

/* faces whose layer pointer is another layer's handle move to that layer */
EXPORT void At3d_DivideFaceLayerPointers(unsigned char *layerName)
{
    char n[NAME_CAP + 1], *sel, *stay;
    Layer *l = lay(layerName, n);
    int i, j, moved = 0;
    if (!l || !l->flayer || !l->nf) {
        trace("At3d_DivideFaceLayerPointers \"%s\" -> 0", n);
        return;
    }
    sel = malloc(l->nf);
    stay = malloc(l->nf);
    memset(stay, 1, l->nf);
    for (j = 0; j < layerCount; j++) {
        if (layers[j] == l) continue;
        for (i = 0; i < l->nf; i++) sel[i] = l->flayer[i] == layers[j]->id;
        if (!memchr(sel, 1, l->nf)) continue;
        take_faces(layers[j], l, sel);
        for (i = 0; i < l->nf; i++)
            if (sel[i]) stay[i] = 0, moved++;
    }
    keep_faces(l, stay);
    free(sel);
    free(stay);
    trace("At3d_DivideFaceLayerPointers \"%s\" -> %d", n, moved);
}

/* recorded, nothing merged or divided */
EXPORT void At3d_MergeVertices(int flag, double *distance)
{
    trace("At3d_MergeVertices %d%s", flag, fmtd(distance, 3));
}

EXPORT void At3d_DivideTriangles(unsigned char *layerName, int typeFlag)
{
    char n[NAME_CAP + 1];
    rd(layerName, NAME_CAP, n);
    trace("At3d_DivideTriangles \"%s\" %d", n, typeFlag);
}

/* ---- object operations on all layers' vertices (mesh, 2D, cloud) ---- */
/* p = m p + t for every vertex; normals turn with m when turn is set */
static void scene_map(const double m[9], const double t[3], int turn)
{
    int i, j, kind, k;
    for (i = 0; i < layerCount; i++) {
        Layer *l = layers[i];
        for (kind = 0; kind < 3; kind++) {
            double *a = *vx_a(l, kind);
            for (j = 0; j < *vx_n(l, kind); j++) {
                double p[3];
                memcpy(p, a + 3 * j, sizeof p);
                for (k = 0; k < 3; k++) a[3 * j + k] = m[3 * k] * p[0] + m[3 * k + 1] * p[1] + m[3 * k + 2] * p[2] + t[k];
            }
        }
        if (turn && l->vnorm)
            for (j = 0; j < 3 * l->nf; j++) {
                float *q = l->vnorm + 3 * j, p[3];
                memcpy(p, q, sizeof p);
                for (k = 0; k < 3; k++) q[k] = (float)(m[3 * k] * p[0] + m[3 * k + 1] * p[1] + m[3 * k + 2] * p[2]);
            }
    }
}

static void scene_move(double x, double y, double z)
{
    static const double id[9] = {1, 0, 0, 0, 1, 0, 0, 0, 1};
    double t[3] = {x, y, z};
    scene_map(id, t, 0);
}

/* bounding box of everything (zeros when empty) and its centre */
static void scene_box(double mn[3], double mx[3], double c[3])
{
    int k;
    if (!store_bbox(mn, mx))
        for (k = 0; k < 3; k++) mn[k] = mx[k] = 0;
    for (k = 0; k < 3; k++) c[k] = (mn[k] + mx[k]) / 2;
}

/* turn or mirror by m: about the origin when flag 181 is set, else about the centre */
static void scene_turn(const char *fn, const double m[9])
{
    double mn[3], mx[3], c[3], t[3];
    int k;
    scene_box(mn, mx, c);
    if (flags[181]) c[0] = c[1] = c[2] = 0;
    for (k = 0; k < 3; k++) t[k] = c[k] - (m[3 * k] * c[0] + m[3 * k + 1] * c[1] + m[3 * k + 2] * c[2]);
    scene_map(m, t, 1);
    trace("%s about %g %g %g", fn, c[0], c[1], c[2]);
}

EXPORT void At3d_GetObjectMinMax(double *arrayPtr)
{
    double mn[3], mx[3], c[3];
    int k;
    scene_box(mn, mx, c);
    for (k = 0; k < 3; k++) {
        arrayPtr[2 * k] = mn[k];
        arrayPtr[2 * k + 1] = mx[k];
    }
    trace("At3d_GetObjectMinMax ->%s", fmtd(arrayPtr, 6));
}

EXPORT void At3d_GetObjectCenter(double *arrayPtr)
{
    double mn[3], mx[3];
    scene_box(mn, mx, arrayPtr);
    trace("At3d_GetObjectCenter ->%s", fmtd(arrayPtr, 3));
}

EXPORT void At3d_SetObjectCenter(double *arrayPtr)
{
    double mn[3], mx[3], c[3];
    scene_box(mn, mx, c);
    scene_move(arrayPtr[0] - c[0], arrayPtr[1] - c[1], arrayPtr[2] - c[2]);
    trace("At3d_SetObjectCenter%s", fmtd(arrayPtr, 3));
}

EXPORT void At3d_SetObject_MinXYZ(double *arrayPtr)
{
    double mn[3], mx[3], c[3];
    scene_box(mn, mx, c);
    scene_move(arrayPtr[0] - mn[0], arrayPtr[1] - mn[1], arrayPtr[2] - mn[2]);
    trace("At3d_SetObject_MinXYZ%s", fmtd(arrayPtr, 3));
}

EXPORT void At3d_SetObject_Min000(void)
{
    double mn[3], mx[3], c[3];
    scene_box(mn, mx, c);
    scene_move(-mn[0], -mn[1], -mn[2]);
    trace("At3d_SetObject_Min000");
}

/* centre x and y on 0, lowest z at 0 */
EXPORT void At3d_SetObject_XYCenter_Z0(void)
{
    double mn[3], mx[3], c[3];
    scene_box(mn, mx, c);
    scene_move(-c[0], -c[1], -mn[2]);
    trace("At3d_SetObject_XYCenter_Z0");
}

/* factors about the origin */
EXPORT void At3d_ScaleObject(double *arrayPtr)
{
    double m[9] = {arrayPtr[0], 0, 0, 0, arrayPtr[1], 0, 0, 0, arrayPtr[2]}, t[3] = {0, 0, 0};
    scene_map(m, t, 0);
    trace("At3d_ScaleObject%s", fmtd(arrayPtr, 3));
}

EXPORT void At3d_ZeroAll_Z(void)
{
    double m[9] = {1, 0, 0, 0, 1, 0, 0, 0, 0}, t[3] = {0, 0, 0};
    scene_map(m, t, 0);
    trace("At3d_ZeroAll_Z");
}

EXPORT void At3d_MirrorObjectX(void) { double m[9] = {-1, 0, 0, 0, 1, 0, 0, 0, 1}; scene_turn(__func__, m); }
EXPORT void At3d_MirrorObjectY(void) { double m[9] = {1, 0, 0, 0, -1, 0, 0, 0, 1}; scene_turn(__func__, m); }
EXPORT void At3d_MirrorObjectZ(void) { double m[9] = {1, 0, 0, 0, 1, 0, 0, 0, -1}; scene_turn(__func__, m); }
/* quarter turns, right-handed: +90 about X takes y to z */
EXPORT void At3d_RotateObjectX_90Plus(void) { double m[9] = {1, 0, 0, 0, 0, -1, 0, 1, 0}; scene_turn(__func__, m); }
EXPORT void At3d_RotateObjectX_90Minus(void) { double m[9] = {1, 0, 0, 0, 0, 1, 0, -1, 0}; scene_turn(__func__, m); }
EXPORT void At3d_RotateObjectX_180(void) { double m[9] = {1, 0, 0, 0, -1, 0, 0, 0, -1}; scene_turn(__func__, m); }
EXPORT void At3d_RotateObjectY_90Plus(void) { double m[9] = {0, 0, 1, 0, 1, 0, -1, 0, 0}; scene_turn(__func__, m); }
EXPORT void At3d_RotateObjectY_90Minus(void) { double m[9] = {0, 0, -1, 0, 1, 0, 1, 0, 0}; scene_turn(__func__, m); }
EXPORT void At3d_RotateObjectY_180(void) { double m[9] = {-1, 0, 0, 0, 1, 0, 0, 0, -1}; scene_turn(__func__, m); }
EXPORT void At3d_RotateObjectZ_90Plus(void) { double m[9] = {0, -1, 0, 1, 0, 0, 0, 0, 1}; scene_turn(__func__, m); }
EXPORT void At3d_RotateObjectZ_90Minus(void) { double m[9] = {0, 1, 0, -1, 0, 0, 0, 0, 1}; scene_turn(__func__, m); }
EXPORT void At3d_RotateObjectZ_180(void) { double m[9] = {-1, 0, 0, 0, -1, 0, 0, 0, 1}; scene_turn(__func__, m); }
EXPORT void At3d_RotateObjectXYZ(void) { trace("At3d_RotateObjectXYZ"); }

/* ---- watertight: how many faces use each edge of each layer ---- */
static int edge_cmp(const void *a, const void *b)
{
    const int *x = a, *y = b;
    return x[0] != y[0] ? (x[0] > y[0]) - (x[0] < y[0]) : (x[1] > y[1]) - (x[1] < y[1]);
}

/* 1 every edge used twice, -1 some edge once, 2 some edge three times or more, -2 both;
 * 0 without faces */
EXPORT int At3d_Check_For_Watertight_Meshes(void)
{
    int i, j, k, once = 0, more = 0, faces = 0;
    for (i = 0; i < layerCount; i++) {
        Layer *l = layers[i];
        int *e = malloc((6 * l->nf + 1) * sizeof(int));
        for (j = 0; j < l->nf; j++)
            for (k = 0; k < 3; k++) {
                int a = l->f[3 * j + k], b = l->f[3 * j + (k + 1) % 3];
                e[6 * j + 2 * k] = a < b ? a : b;
                e[6 * j + 2 * k + 1] = a < b ? b : a;
            }
        qsort(e, 3 * l->nf, 2 * sizeof(int), edge_cmp);
        for (j = 0; j < 3 * l->nf; j = k) {
            for (k = j + 1; k < 3 * l->nf && !edge_cmp(e + 2 * j, e + 2 * k); k++) ;
            if (k - j == 1) once = 1;
            if (k - j >= 3) more = 1;
        }
        faces += l->nf;
        free(e);
    }
    i = !faces ? 0 : once && more ? -2 : once ? -1 : more ? 2 : 1;
    trace("At3d_Check_For_Watertight_Meshes -> %d", i);
    return i;
}

EXPORT void At3d_Make_Edges_For_Holes_Layer(void) { trace("At3d_Make_Edges_For_Holes_Layer"); }
EXPORT void At3d_Make_Edges_For_Shared_Edges_Layer(void) { trace("At3d_Make_Edges_For_Shared_Edges_Layer"); }
EXPORT void At3d_Remove_Layers_Watertight_Check(void) { trace("At3d_Remove_Layers_Watertight_Check"); }

/* ---- erasing lines and clouds, uv, smoothing ---- */
static void erase_lines(Layer *l) { free(l->v2); free(l->e2); l->v2 = NULL; l->e2 = NULL; l->nv2 = l->ne2 = 0; }
static void erase_cloud(Layer *l) { free(l->c); l->c = NULL; l->nc = 0; }

EXPORT void At3d_Erase_Lines(unsigned char *layerName)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    if (l) erase_lines(l);
    trace("At3d_Erase_Lines \"%s\"", n);
}

EXPORT void At3d_Erase_All_Lines(void)
{
    int i;
    for (i = 0; i < layerCount; i++) erase_lines(layers[i]);
    trace("At3d_Erase_All_Lines");
}

EXPORT void At3d_Erase_Clouds(unsigned char *layerName)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    if (l) erase_cloud(l);
    trace("At3d_Erase_Clouds \"%s\"", n);
}

EXPORT void At3d_Erase_All_Clouds(void)
{
    int i;
    for (i = 0; i < layerCount; i++) erase_cloud(layers[i]);
    trace("At3d_Erase_All_Clouds");
}

EXPORT int At3d_Remove_UV_Coordinates(unsigned char *layerName)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(layerName, n);
    if (l) { free(l->uv); l->uv = NULL; }
    trace("At3d_Remove_UV_Coordinates \"%s\" -> %d", n, l != NULL);
    return l != NULL;
}

/* recorded: no uv mapping, no smoothing */
EXPORT int At3d_Set_UV_Transform(unsigned char *layerName, float *centerPtr, float rotation, float *scalePtr, float *translationPtr)
{
    char n[NAME_CAP + 1];
    rd(layerName, NAME_CAP, n);
    trace("At3d_Set_UV_Transform \"%s\"%s %g%s%s -> 1", n, fmtf(centerPtr, 2), rotation, fmtf(scalePtr, 2), fmtf(translationPtr, 2));
    return 1;
}

EXPORT int At3d_Create_UV_Coordinates(unsigned char *layerName, int type)
{
    char n[NAME_CAP + 1];
    rd(layerName, NAME_CAP, n);
    trace("At3d_Create_UV_Coordinates \"%s\" %d -> 1", n, type);
    return 1;
}

EXPORT void At3d_Create_UV_Dialog(void) { trace("At3d_Create_UV_Dialog"); }
EXPORT void At3d_VertNormAllCalculate(void) { trace("At3d_VertNormAllCalculate"); }
EXPORT void At3d_VertNormAllErase(void) { trace("At3d_VertNormAllErase"); }

EXPORT void At3d_VertNormCalculate(unsigned char *layerName)
{
    char n[NAME_CAP + 1];
    rd(layerName, NAME_CAP, n);
    trace("At3d_VertNormCalculate \"%s\"", n);
}

EXPORT void At3d_VertNormErase(unsigned char *layerName)
{
    char n[NAME_CAP + 1];
    rd(layerName, NAME_CAP, n);
    trace("At3d_VertNormErase \"%s\"", n);
}

/* ---- 2D outlines: added to the layer's 2D vertices and edges ---- */
static int outlineGiven;

static int outline_add(const char *fn, unsigned char *name, int count, const double *d, const float *f, int closedFlag)
{
    char n[NAME_CAP + 1];
    Layer *l = lay(name, n);
    int i, ok = l && count > 0;
    if (ok) {
        int v0 = l->nv2, ne = count - 1 + (closedFlag && count > 2);
        l->v2 = realloc(l->v2, (v0 + count) * 3 * sizeof(double));
        for (i = 0; i < 3 * count; i++) l->v2[3 * v0 + i] = d ? d[i] : f[i];
        l->e2 = realloc(l->e2, (l->ne2 + ne + 1) * 2 * sizeof(int));
        for (i = 0; i < ne; i++) {
            l->e2[2 * (l->ne2 + i)] = v0 + i;
            l->e2[2 * (l->ne2 + i) + 1] = v0 + (i + 1) % count;
        }
        l->nv2 += count;
        l->ne2 += ne;
        outlineGiven = 1;
    }
    trace("%s \"%s\" %d %d -> %d", fn, n, count, closedFlag, ok);
    return ok;
}

EXPORT int At3d_Set_2D_Outline(unsigned char *n, int c, double *p, int closed) { return outline_add(__func__, n, c, p, NULL, closed); }
EXPORT int At3d_Set_2D_FloatOutline(unsigned char *n, int c, float *p, int closed) { return outline_add(__func__, n, c, NULL, p, closed); }

/* 1 when an outline was given since the last Done */
EXPORT int At3d_Transfer_2D_Outline_Done(double extrusionHeight)
{
    int r = outlineGiven;
    outlineGiven = 0;
    trace("At3d_Transfer_2D_Outline_Done %g -> %d", extrusionHeight, r);
    return r;
}

/* ---- files: OBJ, buffers, KML values, DEM grid ----
 * In: Wavefront OBJ (type 8) and ArcInfo ASCII Grid (type 40, kept as the DEM), by file name or
 * by buffer; a successful read replaces the scene and the DEM. Out: Wavefront OBJ (type 12) with
 * its .mtl. Every other type reads nothing (0) and writes nothing. */
#define FILES_IN_OBJ 8
#define FILES_IN_ARCINFO 40
#define FILES_OUT_OBJ 12
#define FILES_KML_FOLDER_LEN 200 /* the program's model and image folder buffers */
/* the buffered OBJ's mtllib line is padded to this size, since PreBufferWrite sizes it before
 * BufferName gives the name: "mtllib " + name (<= PATH_CAP) + ".mtl\n", then a "#   ...\n" line */
#define FILES_MTLLIB_RESERVE (7 + PATH_CAP + 5 + 2)

/* a growing buffer */
typedef struct { char *p; int n, cap; } FilesText;

static void *files_grow(void *p, int n, int *cap, size_t size)
{
    if (n < *cap) return p;
    *cap = *cap ? 2 * *cap : 64;
    return realloc(p, *cap * size);
}

static void ft_add(FilesText *t, const char *fmt, ...)
{
    va_list ap;
    int k;
    va_start(ap, fmt);
    k = vsnprintf(NULL, 0, fmt, ap);
    va_end(ap);
    while (t->n + k + 1 > t->cap) {
        t->cap = t->cap ? 2 * t->cap : 4096;
        t->p = realloc(t->p, t->cap);
    }
    va_start(ap, fmt);
    vsnprintf(t->p + t->n, k + 1, fmt, ap);
    va_end(ap);
    t->n += k;
}

/* ---- the DEM ---- */
static int demCols, demRows, demHasNoData;
static double demDx, demDy, demNoData;
static float *demZ; /* demRows rows of demCols, the first row the northern one */

static void dem_clear(void)
{
    free(demZ);
    demZ = NULL;
    demCols = demRows = 0;
}

/* ArcInfo ASCII Grid: "ncols", "nrows", "xllcorner", "yllcorner", "cellsize" and an optional
 * "NODATA_value" (any order, any case), then the rows from north to south */
static int dem_parse(char *s)
{
    int cols = 0, rows = 0, hasNoData = 0, i, n;
    double cell = 0, noData = 0;
    float *z;
    char *e;
    for (;;) {
        char key[32];
        double v;
        while (*s == ' ' || *s == '\t' || *s == '\r' || *s == '\n') s++;
        if (!((*s >= 'a' && *s <= 'z') || (*s >= 'A' && *s <= 'Z'))) break;
        for (n = 0; *s && *s != ' ' && *s != '\t'; s++)
            if (n < 31) key[n++] = *s;
        key[n] = 0;
        v = strtod(s, &e);
        if (e == s) return 0;
        s = e;
        if (!strcasecmp(key, "ncols")) cols = (int)v;
        else if (!strcasecmp(key, "nrows")) rows = (int)v;
        else if (!strcasecmp(key, "cellsize")) cell = v;
        else if (!strcasecmp(key, "nodata_value")) { noData = v; hasNoData = 1; }
    }
    if (cols < 1 || rows < 1) return 0;
    z = malloc((size_t)cols * rows * sizeof(float));
    for (i = 0; i < cols * rows; i++) {
        z[i] = (float)strtod(s, &e);
        if (e == s) { free(z); return 0; }
        s = e;
    }
    store_clear();
    dem_clear();
    demCols = cols; demRows = rows; demDx = demDy = cell;
    demHasNoData = hasNoData; demNoData = noData; demZ = z;
    return 1;
}

static int dem_nodata(float z) { return demHasNoData && z == (float)demNoData; }

/* ---- OBJ in ---- */
typedef struct {
    char name[80];
    int nt; int *t;  /* triangles: 3 corners of (v, vt, vn), 1-based global indices, 0 = none */
    int ne; int *e;  /* 2D edges from "l": 2 global vertex indices */
    int tcap, ecap;
} ObjGroup;

/* a 1-based index as written (negative = from the end), 0 when missing or out of range */
static int obj_index(char **s, int count)
{
    char *e;
    long i = strtol(*s, &e, 10);
    if (e == *s) return 0;
    *s = e;
    if (i < 0) i += count + 1;
    return (i >= 1 && i <= count) ? (int)i : 0;
}

/* the vertices a group uses, in file order: map[global-1] = local index; returns the count */
static int obj_map(int *map, int nv, const int *idx, int n, int stride)
{
    int i, k = 0;
    for (i = 0; i < nv; i++) map[i] = -1;
    for (i = 0; i < n; i++) map[idx[i * stride] - 1] = 0;
    for (i = 0; i < nv; i++)
        if (map[i] == 0) map[i] = k++;
    return k;
}

/* the group of that name (the first word; "default" when none), added when new */
static int obj_group(ObjGroup **g, int *ng, int *gcap, const char *s)
{
    char name[NAME_CAP + 1];
    int k, i;
    while (*s == ' ' || *s == '\t') s++;
    for (k = 0; k < NAME_CAP && s[k] > ' ' && s[k] <= '~'; k++) name[k] = s[k];
    name[k] = 0;
    if (!k) strcpy(name, "default");
    for (i = 0; i < *ng; i++)
        if (!strcmp((*g)[i].name, name)) return i;
    *g = files_grow(*g, *ng, gcap, sizeof(ObjGroup));
    memset(&(*g)[i], 0, sizeof(ObjGroup));
    strcpy((*g)[i].name, name);
    return (*ng)++;
}

static int obj_parse(char *s, double scale)
{
    double *v = NULL; float *vt = NULL, *vn = NULL;
    int nv = 0, nvt = 0, nvn = 0, vcap = 0, vtcap = 0, vncap = 0;
    ObjGroup *g = NULL;
    int ng = 0, gcap = 0, cur = -1, bad = 0, loaded = 0, i, j, k;
    int *poly = NULL, pcap = 0;
    while (*s && !bad) {
        char *line = s, *end = strchr(s, '\n');
        if (end) { *end = 0; s = end + 1; } else s += strlen(s);
        while (*line == ' ' || *line == '\t') line++;
        if (line[0] == 'v' && line[1] == ' ') {
            v = files_grow(v, nv, &vcap, 3 * sizeof(double));
            for (k = 0, line += 2; k < 3; k++) v[3 * nv + k] = strtod(line, &line) * scale;
            nv++;
        } else if (line[0] == 'v' && line[1] == 't' && line[2] == ' ') {
            vt = files_grow(vt, nvt, &vtcap, 2 * sizeof(float));
            for (k = 0, line += 3; k < 2; k++) vt[2 * nvt + k] = (float)strtod(line, &line);
            nvt++;
        } else if (line[0] == 'v' && line[1] == 'n' && line[2] == ' ') {
            vn = files_grow(vn, nvn, &vncap, 3 * sizeof(float));
            for (k = 0, line += 3; k < 3; k++) vn[3 * nvn + k] = (float)strtod(line, &line);
            nvn++;
        } else if (line[0] == 'g' && (line[1] == ' ' || line[1] == '\t' || line[1] == '\r' || !line[1])) {
            cur = obj_group(&g, &ng, &gcap, line + 1);
        } else if ((line[0] == 'f' || line[0] == 'l') && (line[1] == ' ' || line[1] == '\t')) {
            char type = line[0];
            int np = 0;
            ObjGroup *gr;
            if (cur < 0) cur = obj_group(&g, &ng, &gcap, "");
            gr = &g[cur];
            for (line++;;) {
                while (*line == ' ' || *line == '\t') line++;
                if (!(*line == '-' || (*line >= '0' && *line <= '9'))) break;
                poly = files_grow(poly, np, &pcap, 3 * sizeof(int));
                poly[3 * np] = obj_index(&line, nv);
                poly[3 * np + 1] = poly[3 * np + 2] = 0;
                if (!poly[3 * np]) { bad = 1; break; }
                if (*line == '/') {
                    line++;
                    if (*line != '/') poly[3 * np + 1] = obj_index(&line, nvt);
                    if (*line == '/') { line++; poly[3 * np + 2] = obj_index(&line, nvn); }
                }
                while (*line && *line != ' ' && *line != '\t') line++;
                np++;
            }
            if (type == 'f')
                for (j = 1; j + 1 < np; j++) { /* a polygon becomes a fan of triangles */
                    gr->t = files_grow(gr->t, gr->nt, &gr->tcap, 9 * sizeof(int));
                    memcpy(gr->t + 9 * gr->nt, poly, 3 * sizeof(int));
                    memcpy(gr->t + 9 * gr->nt + 3, poly + 3 * j, 6 * sizeof(int));
                    gr->nt++;
                }
            else
                for (j = 0; j + 1 < np; j++) {
                    gr->e = files_grow(gr->e, gr->ne, &gr->ecap, 2 * sizeof(int));
                    gr->e[2 * gr->ne] = poly[3 * j];
                    gr->e[2 * gr->ne + 1] = poly[3 * j + 3];
                    gr->ne++;
                }
        }
    }
    for (i = 0; i < ng && !bad; i++) loaded |= g[i].nt || g[i].ne;
    if (loaded && !bad) {
        int *map = malloc((nv ? nv : 1) * sizeof(int));
        store_clear();
        dem_clear();
        for (i = 0; i < ng; i++) {
            ObjGroup *gr = &g[i];
            Layer *l;
            int anyUv = 0, anyVn = 0;
            if (!gr->nt && !gr->ne) continue;
            l = store_create(gr->name);
            if (gr->nt) {
                l->nv = obj_map(map, nv, gr->t, 3 * gr->nt, 3);
                l->v = malloc(l->nv * 3 * sizeof(double));
                for (j = 0; j < nv; j++)
                    if (map[j] >= 0) memcpy(l->v + 3 * map[j], v + 3 * j, 3 * sizeof(double));
                l->nf = gr->nt;
                l->f = malloc(l->nf * 3 * sizeof(int));
                for (j = 0; j < 3 * l->nf; j++) {
                    l->f[j] = map[gr->t[3 * j] - 1];
                    anyUv |= gr->t[3 * j + 1];
                    anyVn |= gr->t[3 * j + 2];
                }
                if (anyUv) l->uv = calloc(l->nf * 6, sizeof(float));
                if (anyVn) l->vnorm = calloc(l->nf * 9, sizeof(float));
                for (j = 0; j < 3 * l->nf; j++) {
                    int t = gr->t[3 * j + 1], n = gr->t[3 * j + 2];
                    if (t) memcpy(l->uv + 2 * j, vt + 2 * (t - 1), 2 * sizeof(float));
                    if (n) memcpy(l->vnorm + 3 * j, vn + 3 * (n - 1), 3 * sizeof(float));
                }
            }
            if (gr->ne) {
                l->nv2 = obj_map(map, nv, gr->e, 2 * gr->ne, 1);
                l->v2 = malloc(l->nv2 * 3 * sizeof(double));
                for (j = 0; j < nv; j++)
                    if (map[j] >= 0) memcpy(l->v2 + 3 * map[j], v + 3 * j, 3 * sizeof(double));
                l->ne2 = gr->ne;
                l->e2 = malloc(l->ne2 * 2 * sizeof(int));
                for (j = 0; j < 2 * l->ne2; j++) l->e2[j] = map[gr->e[j] - 1];
            }
        }
        free(map);
    }
    for (i = 0; i < ng; i++) { free(g[i].t); free(g[i].e); }
    free(g); free(v); free(vt); free(vn); free(poly);
    return loaded && !bad;
}

/* read a buffer of the given type: 1 when it loaded something */
static int files_load(int type, const unsigned char *p, int len, double scale)
{
    char *s;
    int ok = 0;
    if ((type != FILES_IN_OBJ && type != FILES_IN_ARCINFO) || !p || len < 0) return 0;
    s = malloc(len + 1);
    memcpy(s, p, len);
    s[len] = 0;
    ok = type == FILES_IN_OBJ ? obj_parse(s, scale) : dem_parse(s);
    free(s);
    return ok;
}

EXPORT int At3d_Read(int type, unsigned char *name, double scaleFactor)
{
    char path[PATH_CAP + 1];
    FILE *fp;
    int ok = 0;
    rd(name, PATH_CAP, path);
    if ((type == FILES_IN_OBJ || type == FILES_IN_ARCINFO) && (fp = fopen(path, "rb"))) {
        long len;
        unsigned char *buf;
        fseek(fp, 0, SEEK_END);
        len = ftell(fp);
        fseek(fp, 0, SEEK_SET);
        buf = malloc(len + 1);
        if (fread(buf, 1, len, fp) == (size_t)len) ok = files_load(type, buf, (int)len, scaleFactor);
        free(buf);
        fclose(fp);
    }
    trace("At3d_Read %d \"%s\" %g -> %d", type, path, scaleFactor, ok);
    return ok;
}

EXPORT int At3d_BufferRead(int type, double scaleFactor, unsigned char *bufferPtr, int bufferSize)
{
    int ok = files_load(type, bufferPtr, bufferSize, scaleFactor);
    trace("At3d_BufferRead %d %g %d -> %d", type, scaleFactor, bufferSize, ok);
    return ok;
}

/* ---- OBJ out ---- */
static char filesBufferName[PATH_CAP + 1];

/* the OBJ text; mtl = the .mtl's name without extension, pad = reserve the mtllib line */
static void obj_text(FilesText *t, const char *mtl, int pad)
{
    int i, j, k, vb = 1, tb = 1, nb = 1;
    ft_add(t, "# Wavefront OBJ written by the at3dx stand-in\n");
    if (layerCount > 0) {
        int start = t->n;
        ft_add(t, "mtllib %s.mtl\n", mtl);
        if (pad) ft_add(t, "#%*s\n", FILES_MTLLIB_RESERVE - (t->n - start) - 2, "");
    }
    for (i = 0; i < layerCount; i++) {
        Layer *l = layers[i];
        ft_add(t, "g %s\nusemtl %s\n", l->name, l->name);
        for (j = 0; j < l->nv; j++) ft_add(t, "v %.15g %.15g %.15g\n", l->v[3 * j], l->v[3 * j + 1], l->v[3 * j + 2]);
        for (j = 0; j < l->nv2; j++) ft_add(t, "v %.15g %.15g %.15g\n", l->v2[3 * j], l->v2[3 * j + 1], l->v2[3 * j + 2]);
        if (l->uv)
            for (j = 0; j < 3 * l->nf; j++) ft_add(t, "vt %.9g %.9g\n", l->uv[2 * j], l->uv[2 * j + 1]);
        if (l->vnorm)
            for (j = 0; j < 3 * l->nf; j++) ft_add(t, "vn %.9g %.9g %.9g\n", l->vnorm[3 * j], l->vnorm[3 * j + 1], l->vnorm[3 * j + 2]);
        for (j = 0; j < l->nf; j++) {
            ft_add(t, "f");
            for (k = 0; k < 3; k++) {
                ft_add(t, " %d", vb + l->f[3 * j + k]);
                if (l->uv) ft_add(t, "/%d", tb + 3 * j + k);
                if (l->vnorm) ft_add(t, l->uv ? "/%d" : "//%d", nb + 3 * j + k);
            }
            ft_add(t, "\n");
        }
        for (j = 0; j < l->ne2; j++) ft_add(t, "l %d %d\n", vb + l->nv + l->e2[2 * j], vb + l->nv + l->e2[2 * j + 1]);
        vb += l->nv + l->nv2;
        if (l->uv) tb += 3 * l->nf;
        if (l->vnorm) nb += 3 * l->nf;
    }
}

/* the MTL text: one material a layer, its diffuse colour (F3 code 3) and texture */
static void mtl_text(FilesText *t)
{
    int i;
    for (i = 0; i < layerCount; i++) {
        Layer *l = layers[i];
        ft_add(t, "newmtl %s\nKd %.9g %.9g %.9g\n", l->name, l->f3[3][0], l->f3[3][1], l->f3[3][2]);
        if (l->texture[0]) ft_add(t, "map_Kd %s\n", l->texture);
    }
}

static void files_save(const char *path, const FilesText *t)
{
    FILE *fp = fopen(path, "wb");
    if (!fp) return;
    fwrite(t->p, 1, t->n, fp);
    fclose(fp);
}

EXPORT void At3d_Write(int type, unsigned char *name, double scaleFactor)
{
    char path[PATH_CAP + 1], mtlPath[PATH_CAP + 6], *base, *dot;
    FilesText obj = {0}, mtl = {0};
    rd(name, PATH_CAP, path);
    trace("At3d_Write %d \"%s\" %g", type, path, scaleFactor);
    if (type != FILES_OUT_OBJ) return;
    strcpy(mtlPath, path);
    base = strrchr(mtlPath, '/') ? strrchr(mtlPath, '/') + 1 : mtlPath;
    if (strrchr(base, '\\')) base = strrchr(base, '\\') + 1;
    if ((dot = strrchr(base, '.'))) *dot = 0;
    obj_text(&obj, base, 0);
    files_save(path, &obj);
    if (layerCount > 0) {
        strcat(mtlPath, ".mtl");
        mtl_text(&mtl);
        files_save(mtlPath, &mtl);
    }
    free(obj.p);
    free(mtl.p);
}

EXPORT int At3d_PreBufferWrite(int type)
{
    FilesText obj = {0};
    if (type == FILES_OUT_OBJ) obj_text(&obj, "", 1);
    free(obj.p);
    trace("At3d_PreBufferWrite %d -> %d", type, obj.n);
    return obj.n;
}

EXPORT int At3d_GetMtlSize(void)
{
    FilesText mtl = {0};
    mtl_text(&mtl);
    free(mtl.p);
    trace("At3d_GetMtlSize -> %d", mtl.n);
    return mtl.n;
}

/* the MTL goes into the caller's buffer at once: none of it waits for BufferName */
EXPORT void At3d_SetMtlBuffer(unsigned char *bufferPtr, int bufferSize)
{
    FilesText mtl = {0};
    trace("At3d_SetMtlBuffer %d", bufferSize);
    mtl_text(&mtl);
    memcpy(bufferPtr, mtl.p, mtl.n < bufferSize ? mtl.n : bufferSize);
    free(mtl.p);
}

EXPORT void At3d_BufferName(unsigned char *name)
{
    rd(name, PATH_CAP, filesBufferName);
    trace("At3d_BufferName \"%s\"", filesBufferName);
}

/* fills the OBJ into bufferPtr, never past it */
EXPORT void At3d_BufferWrite(int type, double scaleFactor, unsigned char *bufferPtr, int bufferSize)
{
    FilesText obj = {0};
    trace("At3d_BufferWrite %d %g %d", type, scaleFactor, bufferSize);
    if (type == FILES_OUT_OBJ) {
        obj_text(&obj, filesBufferName, 1);
        memcpy(bufferPtr, obj.p, obj.n < bufferSize ? obj.n : bufferSize);
    }
    filesBufferName[0] = 0;
    free(obj.p);
}

EXPORT int At3d_Relocate_Textures(unsigned char *path, int overwriteFlag, int typeFlag)
{
    char s[PATH_CAP + 1];
    rd(path, PATH_CAP, s);
    trace("At3d_Relocate_Textures \"%s\" %d %d", s, overwriteFlag, typeFlag);
    return 1;
}

/* ---- DEM calls ---- */
EXPORT int At3d_GetDemSize(int *columns, int *rows)
{
    if (!demZ) { trace("At3d_GetDemSize -> 0"); return 0; }
    *columns = demCols;
    *rows = demRows;
    trace("At3d_GetDemSize -> %d %d", demCols, demRows);
    return 1;
}

EXPORT int At3d_GetDemSpacing(double *xSpacing, double *ySpacing)
{
    if (!demZ) { trace("At3d_GetDemSpacing -> 0"); return 0; }
    *xSpacing = demDx;
    *ySpacing = demDy;
    trace("At3d_GetDemSpacing -> %g %g", demDx, demDy);
    return 1;
}

EXPORT int At3d_GetDemMinMax(double *minHeight, double *maxHeight)
{
    int i, any = 0;
    double mn = 0, mx = 0;
    if (!demZ) { trace("At3d_GetDemMinMax -> 0"); return 0; }
    for (i = 0; i < demCols * demRows; i++)
        if (!dem_nodata(demZ[i])) {
            if (!any || demZ[i] < mn) mn = demZ[i];
            if (!any || demZ[i] > mx) mx = demZ[i];
            any = 1;
        }
    *minHeight = mn;
    *maxHeight = mx;
    trace("At3d_GetDemMinMax -> %g %g", mn, mx);
    return 1;
}

EXPORT int At3d_CreateDemBitmap(int bitsPerPixel, int width, int height)
{
    trace("At3d_CreateDemBitmap %d %d %d -> 1", bitsPerPixel, width, height);
    return 1;
}

EXPORT int At3d_GetDemClip(void *wdwHandle, int xOffset, int yOffset)
{
    trace("At3d_GetDemClip %p %d %d -> 1", wdwHandle, xOffset, yOffset);
    return 1;
}

/* x = column from the west, y = row from the south; 0 outside the grid or on NoData */
EXPORT int At3d_GetDemHeight(int x, int y, float *height)
{
    float z;
    if (!demZ || x < 0 || y < 0 || x >= demCols || y >= demRows || dem_nodata(z = demZ[(demRows - 1 - y) * demCols + x])) {
        trace("At3d_GetDemHeight %d %d -> 0", x, y);
        return 0;
    }
    *height = z;
    trace("At3d_GetDemHeight %d %d -> 1 %g", x, y, z);
    return 1;
}

EXPORT void At3d_WriteDemContourMap(unsigned char *name, int seaLevelFlag, float belowFactor, float aboveFactor)
{
    char s[PATH_CAP + 1];
    rd(name, PATH_CAP, s);
    trace("At3d_WriteDemContourMap \"%s\" %d %g %g", s, seaLevelFlag, belowFactor, aboveFactor);
}

/* ---- KML values: stored as given, handed back with lengths that count the NUL ---- */
static char kmlFolderName[TEXT_CAP + 1], kmlFolderDesc[TEXT_CAP + 1];
static char kmlPlacemarkName[TEXT_CAP + 1], kmlPlacemarkDesc[TEXT_CAP + 1];
static int kmlFolderSet, kmlPlacemarkSet;
static double kmlLookAt[6];  /* latitude, longitude, altitude, heading, tilt, range */
static int kmlLookAtMode;
static double kmlModel[9];   /* latitude, longitude, altitude, heading, tilt, roll, scale x, y, z */
static int kmlModelMode;
static int kmlUseModels, kmlUseImages;
static char kmlModelsFolder[PATH_CAP + 1], kmlImagesFolder[PATH_CAP + 1];

EXPORT void At3d_Set_KML_Folder(unsigned char *namePtr, unsigned char *descriptionPtr)
{
    rd(namePtr, TEXT_CAP, kmlFolderName);
    rdtext(descriptionPtr, TEXT_CAP, kmlFolderDesc);
    kmlFolderSet = 1;
    trace("At3d_Set_KML_Folder \"%s\" \"%s\"", kmlFolderName, kmlFolderDesc);
}

EXPORT void At3d_Set_KML_Placemark(unsigned char *namePtr, unsigned char *descriptionPtr)
{
    rd(namePtr, TEXT_CAP, kmlPlacemarkName);
    rdtext(descriptionPtr, TEXT_CAP, kmlPlacemarkDesc);
    kmlPlacemarkSet = 1;
    trace("At3d_Set_KML_Placemark \"%s\" \"%s\"", kmlPlacemarkName, kmlPlacemarkDesc);
}

EXPORT void At3d_Set_KML_LookAt(double latitude, double longitude, double altitude, int altitudeMode, double heading, double tilt, double range)
{
    double a[6] = {latitude, longitude, altitude, heading, tilt, range};
    memcpy(kmlLookAt, a, sizeof a);
    kmlLookAtMode = altitudeMode;
    trace("At3d_Set_KML_LookAt %.15g %.15g %g %d %g %g %g", latitude, longitude, altitude, altitudeMode, heading, tilt, range);
}

EXPORT void At3d_Set_KML_ModelEx(double latitude, double longitude, double altitude, int altitudeMode, double heading, double tilt, double roll, double scaleX, double scaleY, double scaleZ)
{
    double a[9] = {latitude, longitude, altitude, heading, tilt, roll, scaleX, scaleY, scaleZ};
    memcpy(kmlModel, a, sizeof a);
    kmlModelMode = altitudeMode;
    trace("At3d_Set_KML_ModelEx %.15g %.15g %g %d %g %g %g %g %g %g", latitude, longitude, altitude, altitudeMode,
          heading, tilt, roll, scaleX, scaleY, scaleZ);
}

EXPORT void At3d_Set_KML_ModelImage_Folders(int useModelsFlag, unsigned char *modelsFolderNamePtr, int useImagesFlag, unsigned char *imagesFolderNamePtr)
{
    kmlUseModels = useModelsFlag;
    kmlUseImages = useImagesFlag;
    rd(modelsFolderNamePtr, PATH_CAP, kmlModelsFolder);
    rd(imagesFolderNamePtr, PATH_CAP, kmlImagesFolder);
    trace("At3d_Set_KML_ModelImage_Folders %d \"%s\" %d \"%s\"", useModelsFlag, kmlModelsFolder, useImagesFlag, kmlImagesFolder);
}

EXPORT int At3d_Get_KML_Length_Folder(int *nameLengthPtr, int *descriptionLengthPtr)
{
    if (!kmlFolderSet) { trace("At3d_Get_KML_Length_Folder -> 0"); return 0; }
    *nameLengthPtr = (int)strlen(kmlFolderName) + 1;
    *descriptionLengthPtr = (int)strlen(kmlFolderDesc) + 1;
    trace("At3d_Get_KML_Length_Folder -> %d %d", *nameLengthPtr, *descriptionLengthPtr);
    return 1;
}

EXPORT int At3d_Get_KML_Folder(unsigned char *namePtr, int nameLength, unsigned char *descriptionPtr, int descriptionLength)
{
    if (!kmlFolderSet) { trace("At3d_Get_KML_Folder %d %d -> 0", nameLength, descriptionLength); return 0; }
    wr(namePtr, nameLength, kmlFolderName);
    wr(descriptionPtr, descriptionLength, kmlFolderDesc);
    trace("At3d_Get_KML_Folder %d %d -> \"%s\" \"%s\"", nameLength, descriptionLength, kmlFolderName, kmlFolderDesc);
    return 1;
}

EXPORT int At3d_Get_KML_Length_Placemark(int *nameLengthPtr, int *descriptionLengthPtr)
{
    if (!kmlPlacemarkSet) { trace("At3d_Get_KML_Length_Placemark -> 0"); return 0; }
    *nameLengthPtr = (int)strlen(kmlPlacemarkName) + 1;
    *descriptionLengthPtr = (int)strlen(kmlPlacemarkDesc) + 1;
    trace("At3d_Get_KML_Length_Placemark -> %d %d", *nameLengthPtr, *descriptionLengthPtr);
    return 1;
}

EXPORT int At3d_Get_KML_Placemark(unsigned char *namePtr, int nameLength, unsigned char *descriptionPtr, int descriptionLength)
{
    if (!kmlPlacemarkSet) { trace("At3d_Get_KML_Placemark %d %d -> 0", nameLength, descriptionLength); return 0; }
    wr(namePtr, nameLength, kmlPlacemarkName);
    wr(descriptionPtr, descriptionLength, kmlPlacemarkDesc);
    trace("At3d_Get_KML_Placemark %d %d -> \"%s\" \"%s\"", nameLength, descriptionLength, kmlPlacemarkName, kmlPlacemarkDesc);
    return 1;
}

EXPORT int At3d_Get_KML_LookAt(double *latitudePtr, double *longitudePtr, double *altitudePtr, int *altitudeModePtr, double *headingPtr, double *tiltPtr, double *rangePtr)
{
    *latitudePtr = kmlLookAt[0]; *longitudePtr = kmlLookAt[1]; *altitudePtr = kmlLookAt[2];
    *altitudeModePtr = kmlLookAtMode;
    *headingPtr = kmlLookAt[3]; *tiltPtr = kmlLookAt[4]; *rangePtr = kmlLookAt[5];
    trace("At3d_Get_KML_LookAt -> %.15g %.15g %g %d %g %g %g", kmlLookAt[0], kmlLookAt[1], kmlLookAt[2], kmlLookAtMode,
          kmlLookAt[3], kmlLookAt[4], kmlLookAt[5]);
    return 1;
}

EXPORT int At3d_Get_KML_Model(double *latitudePtr, double *longitudePtr, double *altitudePtr, int *altitudeModePtr, double *headingPtr, double *tiltPtr, double *rollPtr, double *scaleXPtr, double *scaleYPtr, double *scaleZPtr)
{
    *latitudePtr = kmlModel[0]; *longitudePtr = kmlModel[1]; *altitudePtr = kmlModel[2];
    *altitudeModePtr = kmlModelMode;
    *headingPtr = kmlModel[3]; *tiltPtr = kmlModel[4]; *rollPtr = kmlModel[5];
    *scaleXPtr = kmlModel[6]; *scaleYPtr = kmlModel[7]; *scaleZPtr = kmlModel[8];
    trace("At3d_Get_KML_Model -> %.15g %.15g %g %d %g %g %g %g %g %g", kmlModel[0], kmlModel[1], kmlModel[2], kmlModelMode,
          kmlModel[3], kmlModel[4], kmlModel[5], kmlModel[6], kmlModel[7], kmlModel[8]);
    return 1;
}

EXPORT int At3d_Get_KML_ModelImage_Folders(int *useModelsFlagPtr, unsigned char *modelsFolderNamePtr, int *useImagesFlagPtr, unsigned char *imagesFolderNamePtr)
{
    *useModelsFlagPtr = kmlUseModels;
    *useImagesFlagPtr = kmlUseImages;
    wr(modelsFolderNamePtr, FILES_KML_FOLDER_LEN, kmlModelsFolder);
    wr(imagesFolderNamePtr, FILES_KML_FOLDER_LEN, kmlImagesFolder);
    trace("At3d_Get_KML_ModelImage_Folders -> %d \"%s\" %d \"%s\"", kmlUseModels, kmlModelsFolder, kmlUseImages, kmlImagesFolder);
    return 1;
}

/* ---- stored settings: camera, edit, extrude, lights, colour maps, Kerkythea ... ---- */

/* ---- viewer window, view presets, paint modes: recorded, nothing drawn ---- */
EXPORT void At3d_ShowSecurity(void) { trace("At3d_ShowSecurity"); }
EXPORT void At3d_Hide(void) { trace("At3d_Hide"); }
EXPORT void At3d_FormStyle(int onTop) { trace("At3d_FormStyle %d", onTop); }
EXPORT void At3d_UseWireframe(int type) { trace("At3d_UseWireframe %d", type); }
EXPORT void At3d_PlaneIndicator(int show) { trace("At3d_PlaneIndicator %d", show); }
EXPORT void At3d_ViewType(int parallel) { trace("At3d_ViewType %d", parallel); }
EXPORT void At3d_CenterX(void) { trace("At3d_CenterX"); }
EXPORT void At3d_CenterZ(void) { trace("At3d_CenterZ"); }
EXPORT void At3d_PaintSolid(void) { trace("At3d_PaintSolid"); }
EXPORT void At3d_PaintShaded(void) { trace("At3d_PaintShaded"); }
EXPORT void At3d_ViewFront(void) { trace("At3d_ViewFront"); }
EXPORT void At3d_ViewBack(void) { trace("At3d_ViewBack"); }
EXPORT void At3d_ViewRight(void) { trace("At3d_ViewRight"); }
EXPORT void At3d_ViewLeft(void) { trace("At3d_ViewLeft"); }
EXPORT void At3d_ViewTop(void) { trace("At3d_ViewTop"); }
EXPORT void At3d_ViewBottom(void) { trace("At3d_ViewBottom"); }
EXPORT void At3d_DrawWireframe(void) { trace("At3d_DrawWireframe"); }
EXPORT void At3d_MakeQuads(void) { trace("At3d_MakeQuads"); }
EXPORT void At3d_DeleteQuads(void) { trace("At3d_DeleteQuads"); }
EXPORT void At3d_SetTriQuadAngle(double a) { trace("At3d_SetTriQuadAngle %g", a); }
EXPORT void At3d_SetTriQuadEdgeAngle(double a) { trace("At3d_SetTriQuadEdgeAngle %g", a); }
EXPORT void At3d_OglLightsMaterials(void) { trace("At3d_OglLightsMaterials"); }
EXPORT void At3d_Show_Statusbar(void) { trace("At3d_Show_Statusbar"); }
EXPORT void At3d_Hide_Statusbar(void) { trace("At3d_Hide_Statusbar"); }
EXPORT void At3d_Revolve_Camera_Start(double x, double y, double z, double sec)
{
    trace("At3d_Revolve_Camera_Start %g %g %g %g", x, y, z, sec);
}

EXPORT void At3d_Revolve_Camera_Stop(void) { trace("At3d_Revolve_Camera_Stop"); }
EXPORT void At3d_Rotate_Camera_Simulation_Start(int mx, int my, double sec)
{
    trace("At3d_Rotate_Camera_Simulation_Start %d %d %g", mx, my, sec);
}

EXPORT void At3d_Rotate_Camera_Simulation_Stop(void) { trace("At3d_Rotate_Camera_Simulation_Stop"); }

/* ---- camera: a relative flag adds to the stored value ---- */
#define CAM_DISTANCE 10.0
static double camView[3], camAngle[3], camInitDist = CAM_DISTANCE, camDist = CAM_DISTANCE, camFov = 30;
static int camPan[2], camRotSpeed = 1, camZoomSpeed = 5;

EXPORT int At3d_GetCameraViewPoint(double *x, double *y, double *z)
{
    *x = camView[0]; *y = camView[1]; *z = camView[2];
    trace("At3d_GetCameraViewPoint -> %g %g %g", *x, *y, *z);
    return 1;
}

EXPORT int At3d_SetCameraViewPoint(double x, double y, double z)
{
    trace("At3d_SetCameraViewPoint %g %g %g", x, y, z);
    camView[0] = x; camView[1] = y; camView[2] = z;
    return 1;
}

EXPORT int At3d_GetCameraRotateSpeed(int *speed)
{
    *speed = camRotSpeed;
    trace("At3d_GetCameraRotateSpeed -> %d", *speed);
    return 1;
}

EXPORT int At3d_SetCameraRotateSpeed(int speed)
{
    trace("At3d_SetCameraRotateSpeed %d", speed);
    camRotSpeed = speed;
    return 1;
}

EXPORT void At3d_GetCameraAngles(double *x, double *y, double *z)
{
    *x = camAngle[0]; *y = camAngle[1]; *z = camAngle[2];
    trace("At3d_GetCameraAngles -> %g %g %g", *x, *y, *z);
}

EXPORT void At3d_RotateCamera(int rel, double x, double y, double z)
{
    trace("At3d_RotateCamera %d %g %g %g", rel, x, y, z);
    if (!rel) camAngle[0] = camAngle[1] = camAngle[2] = 0;
    camAngle[0] += x; camAngle[1] += y; camAngle[2] += z;
}

EXPORT int At3d_GetCameraInitialDistance(double *d)
{
    *d = camInitDist;
    trace("At3d_GetCameraInitialDistance -> %g", *d);
    return 1;
}

EXPORT int At3d_SetCameraInitialDistance(double d)
{
    trace("At3d_SetCameraInitialDistance %g", d);
    camInitDist = d;
    return 1;
}

EXPORT int At3d_GetCameraDistance(double *d)
{
    *d = camDist;
    trace("At3d_GetCameraDistance -> %g", *d);
    return 1;
}

EXPORT int At3d_SetCameraDistance(double d)
{
    trace("At3d_SetCameraDistance %g", d);
    camDist = d;
    return 1;
}

EXPORT int At3d_GetCameraZoomSpeed(int *speed)
{
    *speed = camZoomSpeed;
    trace("At3d_GetCameraZoomSpeed -> %d", *speed);
    return 1;
}

EXPORT int At3d_SetCameraZoomSpeed(int speed)
{
    trace("At3d_SetCameraZoomSpeed %d", speed);
    camZoomSpeed = speed;
    return 1;
}

/* one zoom step is the zoom speed + 1; flag 252 reverses the direction */
EXPORT void At3d_ZoomIn(void)
{
    camDist -= (flags[252] ? -1 : 1) * (camZoomSpeed + 1);
    trace("At3d_ZoomIn -> %g", camDist);
}

EXPORT void At3d_ZoomOut(void)
{
    camDist += (flags[252] ? -1 : 1) * (camZoomSpeed + 1);
    trace("At3d_ZoomOut -> %g", camDist);
}

EXPORT void At3d_ZoomReset(void)
{
    trace("At3d_ZoomReset");
    memset(camView, 0, sizeof camView);
    memset(camAngle, 0, sizeof camAngle);
    memset(camPan, 0, sizeof camPan);
    camDist = camInitDist;
    camFov = 30;
}

EXPORT int At3d_GetCameraFieldOfView(double *fov)
{
    *fov = camFov;
    trace("At3d_GetCameraFieldOfView -> %g", *fov);
    return 1;
}

/* the field of view stays between 0 and 180 (both excluded): others are refused */
EXPORT int At3d_SetCameraFieldOfView(int rel, double fov)
{
    double v = rel ? camFov + fov : fov;
    int ok = v > 0 && v < 180;
    if (ok) camFov = v;
    trace("At3d_SetCameraFieldOfView %d %g -> %d", rel, fov, ok);
    return ok;
}

EXPORT void At3d_GetCameraPan(int *x, int *z)
{
    *x = camPan[0]; *z = camPan[1];
    trace("At3d_GetCameraPan -> %d %d", *x, *z);
}

EXPORT void At3d_PanCamera(int rel, int x, int z)
{
    trace("At3d_PanCamera %d %d %d", rel, x, z);
    if (!rel) camPan[0] = camPan[1] = 0;
    camPan[0] += x; camPan[1] += z;
}

/* ---- align: the layer must be in the store ---- */
static char alignLayer[NAME_CAP + 1];
EXPORT void At3d_AlignActivate(void) { trace("At3d_AlignActivate"); }
EXPORT void At3d_AlignPresetNormals(void) { trace("At3d_AlignPresetNormals"); }
EXPORT void At3d_AlignShowAll(void) { trace("At3d_AlignShowAll"); }
EXPORT void At3d_AlignFlipOne(void) { trace("At3d_AlignFlipOne"); }
EXPORT void At3d_AlignSelectLayer(unsigned char *name)
{
    rd(name, NAME_CAP, alignLayer);
    trace("At3d_AlignSelectLayer \"%s\"", alignLayer);
}

EXPORT int At3d_AlignDoLayerFlip(unsigned char *name)
{
    char s[NAME_CAP + 1];
    int ok;
    rd(name, NAME_CAP, s);
    ok = store_find(s) != NULL;
    trace("At3d_AlignDoLayerFlip \"%s\" -> %d", s, ok);
    return ok;
}

/* ---- TrueType text and fonts: settings kept, no text made ---- */
static char ttfFace[NAME_CAP + 1], ttfPath[PATH_CAP + 1];
static double ttfHeight, ttfDepth, ttfBorder;
static char dxfFont[NAME_CAP + 1], vrmlSerif[NAME_CAP + 1], vrmlSans[NAME_CAP + 1], vrmlTypewriter[NAME_CAP + 1];

EXPORT void At3d_TTF_SetFaceName(unsigned char *face)
{
    rd(face, NAME_CAP, ttfFace);
    trace("At3d_TTF_SetFaceName \"%s\"", ttfFace);
}

EXPORT void At3d_TTF_SetFontPath(unsigned char *path)
{
    rd(path, PATH_CAP, ttfPath);
    trace("At3d_TTF_SetFontPath \"%s\"", ttfPath);
}

EXPORT void At3d_TTF_SetHeight(double h) { trace("At3d_TTF_SetHeight %g", h); ttfHeight = h; }
EXPORT void At3d_TTF_SetDepth(double d) { trace("At3d_TTF_SetDepth %g", d); ttfDepth = d; }
EXPORT void At3d_TTF_SetBorder(double b) { trace("At3d_TTF_SetBorder %g", b); ttfBorder = b; }
EXPORT int At3d_TTF_To3D(unsigned char *text)
{
    char s[TEXT_CAP + 1];
    rdtext(text, TEXT_CAP, s);
    trace("At3d_TTF_To3D \"%s\" -> 0", s);
    return 0;
}

/* the UTF-16 text (NUL-terminated, at most 255 units) is traced as UTF-8 */
EXPORT int At3d_TTF_Unicode_To_3D(unsigned short *text)
{
    char s[3 * 255 + 1];
    int i, n = 0;
    for (i = 0; i < 255 && text[i]; i++) {
        unsigned c = text[i];
        if (c < 0x80) s[n++] = (char)c;
        else if (c < 0x800) { s[n++] = (char)(0xC0 | c >> 6); s[n++] = (char)(0x80 | (c & 0x3F)); }
        else { s[n++] = (char)(0xE0 | c >> 12); s[n++] = (char)(0x80 | (c >> 6 & 0x3F)); s[n++] = (char)(0x80 | (c & 0x3F)); }
    }
    s[n] = 0;
    trace("At3d_TTF_Unicode_To_3D \"%s\" -> 0", s);
    return 0;
}

EXPORT void At3d_SetDxfFontName(unsigned char *name)
{
    rd(name, NAME_CAP, dxfFont);
    trace("At3d_SetDxfFontName \"%s\"", dxfFont);
}

EXPORT void At3d_SetVrmlSerifFontName(unsigned char *name)
{
    rd(name, NAME_CAP, vrmlSerif);
    trace("At3d_SetVrmlSerifFontName \"%s\"", vrmlSerif);
}

EXPORT void At3d_SetVrmlSansFontName(unsigned char *name)
{
    rd(name, NAME_CAP, vrmlSans);
    trace("At3d_SetVrmlSansFontName \"%s\"", vrmlSans);
}

EXPORT void At3d_SetVrmlTypewriterFontName(unsigned char *name)
{
    rd(name, NAME_CAP, vrmlTypewriter);
    trace("At3d_SetVrmlTypewriterFontName \"%s\"", vrmlTypewriter);
}

/* ---- colour maps: 0-255 the DXF pen palette (ACI), 256-318 other maps (272 the OpenGL
 * background); the DEM colour map has 256 entries of its own ---- */
#define CMAP_COUNT 319
static float cmap[CMAP_COUNT][3], demCmap[256][3];
static int cmapReady;

static void cmap_set(int i, double r, double g, double b)
{
    cmap[i][0] = (float)r; cmap[i][1] = (float)g; cmap[i][2] = (float)b;
}

/* 1-9 the named pens; 10-249 24 hues 15 degrees apart, ten shades each (five values, each
 * full and half saturated); 250-255 greys */
static void cmap_init(void)
{
    static const float named[10][3] = {
        {0, 0, 0}, {1, 0, 0}, {1, 1, 0}, {0, 1, 0}, {0, 1, 1},
        {0, 0, 1}, {1, 0, 1}, {1, 1, 1}, {0.5f, 0.5f, 0.5f}, {0.75f, 0.75f, 0.75f}};
    static const double value[5] = {1, 0.65, 0.5, 0.3, 0.15};
    int i, k;
    if (cmapReady) return;
    cmapReady = 1;
    for (i = 0; i < 10; i++) cmap_set(i, named[i][0], named[i][1], named[i][2]);
    for (i = 10; i < 250; i++) {
        double h = (i - 10) / 10 * 15 / 60.0, rgb[3], v = value[(i - 10) % 10 / 2];
        int sector = (int)h;
        double f = h - sector;
        static const int pick[6][3] = {{0, 1, 2}, {3, 0, 2}, {2, 0, 1}, {2, 3, 0}, {1, 2, 0}, {0, 2, 3}};
        double part[4] = {1, f, 0, 1 - f};
        for (k = 0; k < 3; k++) {
            rgb[k] = part[pick[sector][k]];
            if ((i - 10) % 2) rgb[k] = 0.5 + 0.5 * rgb[k];
        }
        cmap_set(i, v * rgb[0], v * rgb[1], v * rgb[2]);
    }
    for (i = 250; i < 256; i++) cmap_set(i, 0.2 + 0.16 * (i - 250), 0.2 + 0.16 * (i - 250), 0.2 + 0.16 * (i - 250));
    cmap_set(272, 0.58, 0.68, 0.85);
    for (i = 0; i < 256; i++) demCmap[i][0] = demCmap[i][1] = demCmap[i][2] = i / 255.0f;
}

static int cmap_get(const char *name, float (*map)[3], int count, int index, float *rgb)
{
    int ok = index >= 0 && index < count;
    cmap_init();
    if (ok) memcpy(rgb, map[index], 3 * sizeof(float));
    trace("%s %d -> %d %g %g %g", name, index, ok, ok ? rgb[0] : 0, ok ? rgb[1] : 0, ok ? rgb[2] : 0);
    return ok;
}

static int cmap_put(const char *name, float (*map)[3], int count, int index, const float *rgb)
{
    int ok = index >= 0 && index < count;
    cmap_init();
    trace("%s %d %g %g %g -> %d", name, index, rgb[0], rgb[1], rgb[2], ok);
    if (ok) memcpy(map[index], rgb, 3 * sizeof(float));
    return ok;
}

EXPORT int At3d_GetColorMap(int i, float *rgb) { return cmap_get("At3d_GetColorMap", cmap, CMAP_COUNT, i, rgb); }
EXPORT int At3d_SetColorMap(int i, float *rgb) { return cmap_put("At3d_SetColorMap", cmap, CMAP_COUNT, i, rgb); }
EXPORT int At3d_GetDemColorMap(int i, float *rgb) { return cmap_get("At3d_GetDemColorMap", demCmap, 256, i, rgb); }
EXPORT int At3d_SetDemColorMap(int i, float *rgb) { return cmap_put("At3d_SetDemColorMap", demCmap, 256, i, rgb); }

/* the nearest pen of 1-255; on a tie the lowest */
EXPORT int At3d_FindDxfPen(float r, float g, float b)
{
    int i, best = 1;
    double bestD = 1e30;
    cmap_init();
    for (i = 1; i < 256; i++) {
        double dr = cmap[i][0] - r, dg = cmap[i][1] - g, db = cmap[i][2] - b, d = dr * dr + dg * dg + db * db;
        if (d < bestD) { bestD = d; best = i; }
    }
    trace("At3d_FindDxfPen %g %g %g -> %d", r, g, b, best);
    return best;
}

/* the frame is filled with the background colour (colour map 272), rows packed RGBA */
EXPORT int At3d_Get_OGL_Snapshot(unsigned char *rgba, int w, int h)
{
    int i;
    unsigned char px[4];
    cmap_init();
    for (i = 0; i < 3; i++) px[i] = (unsigned char)(cmap[272][i] * 255 + 0.5f);
    px[3] = 255;
    for (i = 0; i < w * h; i++) memcpy(rgba + 4 * i, px, 4);
    trace("At3d_Get_OGL_Snapshot %d %d -> 1", w, h);
    return 1;
}

/* ---- edit session: the edit layer is the first layer or the one selected; its vertex 0 is
 * the picked vertex ---- */
#define BEVEL_MAX 20
static int editWorldAxis;
static char editLayer[NAME_CAP + 1];
static int editPickMode, editExtrudeFlag[4] = {1, 1, 1, 1}, editDivideFlag;
static double editAngle[3], editScale[3] = {1, 1, 1};
static int bevelCount[2];
static double bevelW[2][BEVEL_MAX], bevelH[2][BEVEL_MAX];

EXPORT void At3d_Edit_Local_World_Axis_Switch(int flag)
{
    trace("At3d_Edit_Local_World_Axis_Switch %d", flag);
    editWorldAxis = flag;
}

/* starts on the first layer: 0 when the store is empty */
static int edit_start(const char *name)
{
    int ok = layerCount > 0;
    if (ok) snprintf(editLayer, sizeof editLayer, "%s", layers[0]->name);
    trace("%s -> %d", name, ok);
    return ok;
}

EXPORT int At3d_Start_Edit_Vertices(void) { return edit_start("At3d_Start_Edit_Vertices"); }
EXPORT int At3d_Extrude_Mouse(void) { return edit_start("At3d_Extrude_Mouse"); }
EXPORT int At3d_Stop_Edit_Vertices(void)
{
    trace("At3d_Stop_Edit_Vertices");
    editLayer[0] = 0;
    return 1;
}

EXPORT int At3d_Edit_Select_Layer(unsigned char *name)
{
    char s[NAME_CAP + 1];
    int ok;
    rd(name, NAME_CAP, s);
    ok = store_find(s) != NULL;
    if (ok) strcpy(editLayer, s);
    trace("At3d_Edit_Select_Layer \"%s\" -> %d", s, ok);
    return ok;
}

EXPORT int At3d_Edit_Get_Pick_Mode(void)
{
    trace("At3d_Edit_Get_Pick_Mode -> %d", editPickMode);
    return editPickMode;
}

EXPORT void At3d_Edit_Set_Pick_Mode(int mode)
{
    trace("At3d_Edit_Set_Pick_Mode %d", mode);
    editPickMode = mode;
}

EXPORT int At3d_Edit_Get_Extrude_Flag(int type)
{
    int v = type >= 0 && type < 4 ? editExtrudeFlag[type] : -1;
    trace("At3d_Edit_Get_Extrude_Flag %d -> %d", type, v);
    return v;
}

EXPORT void At3d_Edit_Set_Extrude_Flag(int type, int v)
{
    trace("At3d_Edit_Set_Extrude_Flag %d %d", type, v);
    if (type >= 0 && type < 4) editExtrudeFlag[type] = v;
}

EXPORT int At3d_Edit_Get_Divide_Flag(void)
{
    trace("At3d_Edit_Get_Divide_Flag -> %d", editDivideFlag);
    return editDivideFlag;
}

EXPORT void At3d_Edit_Set_Divide_Flag(int v)
{
    trace("At3d_Edit_Set_Divide_Flag %d", v);
    editDivideFlag = v;
}

/* the picked vertex: vertex 0 of the edit layer */
static double *edit_vertex(void)
{
    Layer *l = store_find(editLayer);
    return l && l->nv ? l->v : NULL;
}

EXPORT int At3d_Edit_Get_Vertex(double *x, double *y, double *z)
{
    double *p = edit_vertex();
    if (!p) { trace("At3d_Edit_Get_Vertex -> 0"); return 0; }
    *x = p[0]; *y = p[1]; *z = p[2];
    trace("At3d_Edit_Get_Vertex -> %g %g %g", *x, *y, *z);
    return 1;
}

EXPORT int At3d_Edit_Set_Vertex(double x, double y, double z)
{
    double *p = edit_vertex();
    trace("At3d_Edit_Set_Vertex %g %g %g -> %d", x, y, z, p != NULL);
    if (!p) return 0;
    p[0] = x; p[1] = y; p[2] = z;
    return 1;
}

EXPORT int At3d_Edit_Move_Vertex(double dx, double dy, double dz)
{
    double *p = edit_vertex();
    trace("At3d_Edit_Move_Vertex %g %g %g -> %d", dx, dy, dz, p != NULL);
    if (!p) return 0;
    p[0] += dx; p[1] += dy; p[2] += dz;
    return 1;
}

/* rotate and scale groups: a group starts at no rotation / scale 1, Okay keeps the values,
 * Cancel puts them back */
EXPORT int At3d_Edit_Rotate_Group(void)
{
    trace("At3d_Edit_Rotate_Group");
    memset(editAngle, 0, sizeof editAngle);
    return 1;
}

EXPORT void At3d_Edit_GetRotateAngles(double *x, double *y, double *z)
{
    *x = editAngle[0]; *y = editAngle[1]; *z = editAngle[2];
    trace("At3d_Edit_GetRotateAngles -> %g %g %g", *x, *y, *z);
}

EXPORT void At3d_Edit_SetRotateAngles(int rel, double x, double y, double z)
{
    trace("At3d_Edit_SetRotateAngles %d %g %g %g", rel, x, y, z);
    if (!rel) memset(editAngle, 0, sizeof editAngle);
    editAngle[0] += x; editAngle[1] += y; editAngle[2] += z;
}

EXPORT int At3d_Edit_Rotate_Okay(void) { trace("At3d_Edit_Rotate_Okay"); return 1; }
EXPORT int At3d_Edit_Rotate_Cancel(void)
{
    trace("At3d_Edit_Rotate_Cancel");
    memset(editAngle, 0, sizeof editAngle);
    return 1;
}

EXPORT int At3d_Edit_Scale_Group(void)
{
    trace("At3d_Edit_Scale_Group");
    editScale[0] = editScale[1] = editScale[2] = 1;
    return 1;
}

EXPORT void At3d_Edit_GetScaleFactors(double *x, double *y, double *z)
{
    *x = editScale[0]; *y = editScale[1]; *z = editScale[2];
    trace("At3d_Edit_GetScaleFactors -> %g %g %g", *x, *y, *z);
}

EXPORT void At3d_Edit_SetScaleFactors(int rel, double x, double y, double z)
{
    trace("At3d_Edit_SetScaleFactors %d %g %g %g", rel, x, y, z);
    if (!rel) memset(editScale, 0, sizeof editScale);
    editScale[0] += x; editScale[1] += y; editScale[2] += z;
}

EXPORT int At3d_Edit_Scale_Okay(void) { trace("At3d_Edit_Scale_Okay"); return 1; }
EXPORT int At3d_Edit_Scale_Cancel(void)
{
    trace("At3d_Edit_Scale_Cancel");
    editScale[0] = editScale[1] = editScale[2] = 1;
    return 1;
}

/* bevel lists: 0 upper, 1 lower, at most 20 (width, height) pairs each */
EXPORT int At3d_Edit_Make_Bevel_Sets(void) { trace("At3d_Edit_Make_Bevel_Sets -> 1"); return 1; }
EXPORT int At3d_Edit_Select_Bevel_Set(unsigned char *name)
{
    char s[NAME_CAP + 1];
    int ok;
    rd(name, NAME_CAP, s);
    ok = store_find(s) != NULL;
    trace("At3d_Edit_Select_Bevel_Set \"%s\" -> %d", s, ok);
    return ok;
}

EXPORT int At3d_Edit_Clear_Bevels(int type)
{
    int ok = type == 0 || type == 1;
    trace("At3d_Edit_Clear_Bevels %d -> %d", type, ok);
    if (ok) bevelCount[type] = 0;
    return ok;
}

EXPORT int At3d_Edit_Get_Bevel_Count(int type)
{
    int n = type == 0 || type == 1 ? bevelCount[type] : -1;
    trace("At3d_Edit_Get_Bevel_Count %d -> %d", type, n);
    return n;
}

EXPORT int At3d_Edit_Get_Bevel(int type, int i, double *w, double *h)
{
    int ok = (type == 0 || type == 1) && i >= 0 && i < bevelCount[type];
    if (ok) { *w = bevelW[type][i]; *h = bevelH[type][i]; }
    trace("At3d_Edit_Get_Bevel %d %d -> %d %g %g", type, i, ok, ok ? *w : 0, ok ? *h : 0);
    return ok;
}

/* replaces entry i or appends it (i = count) */
EXPORT int At3d_Edit_Set_Bevel(int type, int i, double w, double h)
{
    int ok = (type == 0 || type == 1) && i >= 0 && i <= bevelCount[type] && i < BEVEL_MAX;
    trace("At3d_Edit_Set_Bevel %d %d %g %g -> %d", type, i, w, h, ok);
    if (!ok) return 0;
    bevelW[type][i] = w;
    bevelH[type][i] = h;
    if (i == bevelCount[type]) bevelCount[type]++;
    return 1;
}

/* mouse editing and extrusion: recorded, nothing changed */
EXPORT int At3d_Edit_Extrude_Now(void) { trace("At3d_Edit_Extrude_Now"); return 1; }
EXPORT int At3d_Edit_Drag_Box(void) { trace("At3d_Edit_Drag_Box"); return 1; }
EXPORT int At3d_Edit_Pick_Vertex(void) { trace("At3d_Edit_Pick_Vertex"); return 1; }
EXPORT void At3d_Edit_Pick_All_Vertices(void) { trace("At3d_Edit_Pick_All_Vertices"); }
EXPORT void At3d_Edit_Pick_Solid_Wire(int f) { trace("At3d_Edit_Pick_Solid_Wire %d", f); }
EXPORT void At3d_Edit_Other_Solid_Wire(int f) { trace("At3d_Edit_Other_Solid_Wire %d", f); }
EXPORT int At3d_Edit_Pick_Edge(void) { trace("At3d_Edit_Pick_Edge"); return 1; }
EXPORT int At3d_Edit_New_Edge(void) { trace("At3d_Edit_New_Edge"); return 1; }
EXPORT void At3d_Edit_Delete_Vertex(void) { trace("At3d_Edit_Delete_Vertex"); }
EXPORT void At3d_Edit_Divide_Edge(void) { trace("At3d_Edit_Divide_Edge"); }
EXPORT int At3d_Edit_Drag_Vertex(void) { trace("At3d_Edit_Drag_Vertex"); return 1; }
EXPORT int At3d_Edit_Vertex_Snap(void) { trace("At3d_Edit_Vertex_Snap"); return 1; }
EXPORT void At3d_Edit_Snap_Show_Other(void) { trace("At3d_Edit_Snap_Show_Other"); }
EXPORT int At3d_Edit_Snap_Okay(void) { trace("At3d_Edit_Snap_Okay"); return 1; }
EXPORT int At3d_Edit_Snap_Cancel(void) { trace("At3d_Edit_Snap_Cancel"); return 1; }
EXPORT void At3d_Edit_Reduce_Vertices(void) { trace("At3d_Edit_Reduce_Vertices"); }
EXPORT void At3d_Edit_Mirror_Image_Flip_X(void) { trace("At3d_Edit_Mirror_Image_Flip_X"); }
EXPORT void At3d_Edit_Mirror_Image_Flip_Y(void) { trace("At3d_Edit_Mirror_Image_Flip_Y"); }
EXPORT void At3d_Edit_Mirror_Image_Flip_Z(void) { trace("At3d_Edit_Mirror_Image_Flip_Z"); }
EXPORT void At3d_Edit_Upper_Lower_Switch(int f) { trace("At3d_Edit_Upper_Lower_Switch %d", f); }
EXPORT void At3d_Edit_Display_Grid(int f, double size) { trace("At3d_Edit_Display_Grid %d %g", f, size); }
EXPORT void At3d_Edit_Snap_To_Grid(int f) { trace("At3d_Edit_Snap_To_Grid %d", f); }
EXPORT void At3d_Edit_Move_Bevel_Zero(void) { trace("At3d_Edit_Move_Bevel_Zero"); }
EXPORT void At3d_Edit_Switch_Bevels_Outlines(void) { trace("At3d_Edit_Switch_Bevels_Outlines"); }
EXPORT void At3d_Edit_Open_Outline(void) { trace("At3d_Edit_Open_Outline"); }
EXPORT void At3d_Edit_Close_Outline(void) { trace("At3d_Edit_Close_Outline"); }
EXPORT int At3d_Edit_Pick_Ghost_Outline(void) { trace("At3d_Edit_Pick_Ghost_Outline"); return 1; }
EXPORT int At3d_Edit_Pick_Ghost_Okay(void) { trace("At3d_Edit_Pick_Ghost_Okay"); return 1; }
EXPORT int At3d_Edit_Pick_Ghost_Cancel(void) { trace("At3d_Edit_Pick_Ghost_Cancel"); return 1; }
EXPORT void At3d_Edit_Use_Ghost_Outline(int f) { trace("At3d_Edit_Use_Ghost_Outline %d", f); }
EXPORT void At3d_Edit_Undo_Vertices_Selected(void) { trace("At3d_Edit_Undo_Vertices_Selected"); }
EXPORT void At3d_Edit_Undo_Vertices_Layer(void) { trace("At3d_Edit_Undo_Vertices_Layer"); }
EXPORT void At3d_Edit_Undo_Vertices_All_Layers(void) { trace("At3d_Edit_Undo_Vertices_All_Layers"); }

/* ---- mesh to landscape: sizes from the store's bounding box, grid counts from the spacings
 * (flags 170/171 stretch the spacing so that the grid fits the size exactly) ---- */
EXPORT int At3d_Get_Mesh_To_Landscape_Size(double *a)
{
    double mn[3], mx[3];
    int k;
    if (!store_bbox(mn, mx)) { trace("At3d_Get_Mesh_To_Landscape_Size -> 0"); return 0; }
    for (k = 0; k < 3; k++) {
        a[3 * k] = mn[k];
        a[3 * k + 1] = mx[k];
        a[3 * k + 2] = mx[k] - mn[k];
    }
    trace("At3d_Get_Mesh_To_Landscape_Size -> %g %g %g %g %g %g %g %g %g", a[0], a[1], a[2], a[3], a[4], a[5], a[6], a[7], a[8]);
    return 1;
}

/* points along one axis: size / spacing rounded up (stretched: to the nearest), plus one */
static int grid_axis(double size, double spacing, int stretch, double *newSize, double *lastSpacing)
{
    int steps = stretch ? (int)floor(size / spacing + 0.5) : (int)ceil(size / spacing - 1e-9);
    if (steps < 1) steps = 1;
    *lastSpacing = stretch ? size / steps : spacing;
    *newSize = steps * *lastSpacing;
    return steps + 1;
}

EXPORT int At3d_Calculate_Mesh_To_Landscape(double xSp, double ySp, int *counts, double *sizes)
{
    double mn[3], mx[3];
    int nx, ny;
    if (xSp <= 0 || ySp <= 0 || !store_bbox(mn, mx)) {
        trace("At3d_Calculate_Mesh_To_Landscape %g %g -> 0", xSp, ySp);
        return 0;
    }
    nx = grid_axis(mx[0] - mn[0], xSp, flags[170], &sizes[0], &sizes[2]);
    ny = grid_axis(mx[1] - mn[1], ySp, flags[171], &sizes[1], &sizes[3]);
    counts[0] = nx;
    counts[1] = ny;
    counts[2] = nx * ny;
    counts[3] = (nx - 1) * ny + nx * (ny - 1) + (nx - 1) * (ny - 1);
    counts[4] = 2 * (nx - 1) * (ny - 1);
    trace("At3d_Calculate_Mesh_To_Landscape %g %g -> %d %d %d %d %d %g %g %g %g", xSp, ySp,
          counts[0], counts[1], counts[2], counts[3], counts[4], sizes[0], sizes[1], sizes[2], sizes[3]);
    return 1;
}

EXPORT void At3d_Convert_Mesh_To_Landscape(unsigned char *xyzName, double drop, double base)
{
    char s[PATH_CAP + 1];
    rd(xyzName, PATH_CAP, s);
    trace("At3d_Convert_Mesh_To_Landscape \"%s\" %g %g", s, drop, base);
}

/* ---- extrude 2D: the chosen layer's box, angles, and the values given to Extrude/Redo ---- */
static char ext2dLayer[NAME_CAP + 1];
static double ext2dAngle[3], ext2dThickness, ext2dAdjust;
static int ext2dType;

EXPORT int At3d_ExtrudePseudo2D_Start(void)
{
    trace("At3d_ExtrudePseudo2D_Start -> 1");
    ext2dLayer[0] = 0;
    return 1;
}

EXPORT int At3d_ExtrudePseudo2D_Stop(void) { trace("At3d_ExtrudePseudo2D_Stop -> 1"); return 1; }
EXPORT int At3d_ExtrudePseudo2D_SetLayer(unsigned char *name)
{
    char s[NAME_CAP + 1];
    int ok;
    rd(name, NAME_CAP, s);
    ok = store_find(s) != NULL;
    if (ok) strcpy(ext2dLayer, s);
    trace("At3d_ExtrudePseudo2D_SetLayer \"%s\" -> %d", s, ok);
    return ok;
}

/* min x, y, z, max x, y, z; zeros without a layer */
EXPORT void At3d_ExtrudePseudo2D_Get_Mesh_Size(double *a)
{
    Layer *l = store_find(ext2dLayer);
    double mn[3] = {0, 0, 0}, mx[3] = {0, 0, 0};
    if (l) layer_bbox(l, mn, mx);
    memcpy(a, mn, sizeof mn);
    memcpy(a + 3, mx, sizeof mx);
    trace("At3d_ExtrudePseudo2D_Get_Mesh_Size -> %g %g %g %g %g %g", a[0], a[1], a[2], a[3], a[4], a[5]);
}

EXPORT void At3d_ExtrudePseudo2D_GetRotateAngles(double *x, double *y, double *z)
{
    *x = ext2dAngle[0]; *y = ext2dAngle[1]; *z = ext2dAngle[2];
    trace("At3d_ExtrudePseudo2D_GetRotateAngles -> %g %g %g", *x, *y, *z);
}

EXPORT void At3d_ExtrudePseudo2D_SetRotateAngles(int rel, double x, double y, double z)
{
    trace("At3d_ExtrudePseudo2D_SetRotateAngles %d %g %g %g", rel, x, y, z);
    if (!rel) memset(ext2dAngle, 0, sizeof ext2dAngle);
    ext2dAngle[0] += x; ext2dAngle[1] += y; ext2dAngle[2] += z;
}

EXPORT int At3d_ExtrudePseudo2D_GetTypeFlag(void)
{
    trace("At3d_ExtrudePseudo2D_GetTypeFlag -> %d", ext2dType);
    return ext2dType;
}

EXPORT double At3d_ExtrudePseudo2D_GetThickness(void)
{
    trace("At3d_ExtrudePseudo2D_GetThickness -> %g", ext2dThickness);
    return ext2dThickness;
}

EXPORT double At3d_ExtrudePseudo2D_GetAdjustLocation(void)
{
    trace("At3d_ExtrudePseudo2D_GetAdjustLocation -> %g", ext2dAdjust);
    return ext2dAdjust;
}

EXPORT void At3d_ExtrudePseudo2D_Mark(void) { trace("At3d_ExtrudePseudo2D_Mark"); }
EXPORT void At3d_ExtrudePseudo2D_Clear(void)
{
    trace("At3d_ExtrudePseudo2D_Clear");
    memset(ext2dAngle, 0, sizeof ext2dAngle);
}

EXPORT void At3d_ExtrudePseudo2D_Extrude(int type, double thick, double adjust)
{
    trace("At3d_ExtrudePseudo2D_Extrude %d %g %g", type, thick, adjust);
    ext2dType = type; ext2dThickness = thick; ext2dAdjust = adjust;
}

EXPORT void At3d_ExtrudePseudo2D_Redo(int type, double thick, double adjust)
{
    trace("At3d_ExtrudePseudo2D_Redo %d %g %g", type, thick, adjust);
    ext2dType = type; ext2dThickness = thick; ext2dAdjust = adjust;
}

EXPORT void At3d_ExtrudePseudo2D_Undo(void) { trace("At3d_ExtrudePseudo2D_Undo"); }

/* ---- Kerkythea lights: 0 directional, 1 point, 2 spot ---- */
static float kkMult[3] = {1, 1, 1}, kkFallOff[3] = {140, 120, 130}, kkHotSpot[3] = {80, 30, 60};
static float kkRadius[3] = {0.2f, 0.2f, 0.2f}, kkFraction = 0.5f;

static void kk_get(const char *name, float *table, int type, float *out)
{
    if (type >= 0 && type < 3) *out = table[type];
    trace("%s %d -> %g", name, type, type >= 0 && type < 3 ? *out : 0);
}

static void kk_set(const char *name, float *table, int type, float v)
{
    trace("%s %d %g", name, type, v);
    if (type >= 0 && type < 3) table[type] = v;
}

EXPORT void At3d_Kerkythea_GetMultiplier(int t, float *v) { kk_get("At3d_Kerkythea_GetMultiplier", kkMult, t, v); }
EXPORT void At3d_Kerkythea_SetMultiplier(int t, float v) { kk_set("At3d_Kerkythea_SetMultiplier", kkMult, t, v); }
EXPORT void At3d_Kerkythea_GetSpotFallOff(int t, float *v) { kk_get("At3d_Kerkythea_GetSpotFallOff", kkFallOff, t, v); }
EXPORT void At3d_Kerkythea_SetSpotFallOff(int t, float v) { kk_set("At3d_Kerkythea_SetSpotFallOff", kkFallOff, t, v); }
EXPORT void At3d_Kerkythea_GetSpotHotSpot(int t, float *v) { kk_get("At3d_Kerkythea_GetSpotHotSpot", kkHotSpot, t, v); }
EXPORT void At3d_Kerkythea_SetSpotHotSpot(int t, float v) { kk_set("At3d_Kerkythea_SetSpotHotSpot", kkHotSpot, t, v); }
EXPORT void At3d_Kerkythea_GetRadius(int t, float *v) { kk_get("At3d_Kerkythea_GetRadius", kkRadius, t, v); }
EXPORT void At3d_Kerkythea_SetRadius(int t, float v) { kk_set("At3d_Kerkythea_SetRadius", kkRadius, t, v); }
EXPORT void At3d_Kerkythea_GetSpotHotFraction(float *v)
{
    *v = kkFraction;
    trace("At3d_Kerkythea_GetSpotHotFraction -> %g", *v);
}

EXPORT void At3d_Kerkythea_SetSpotHotFraction(float v)
{
    trace("At3d_Kerkythea_SetSpotHotFraction %g", v);
    kkFraction = v;
}

/* ---- XYZ, bitmap, stage and background settings: kept for later reads ---- */
static char xyzDelimiters[NAME_CAP + 1], xyzDxfOut[PATH_CAP + 1];
static int xyzRows, xyzColumns, xyzClip[4];
static double xyzNoData, xyzNoDataReplace, xyzScaleZ = 1, xyzDxfScale = 1;
static double bmpExtrudeHeight, bmpLandscape[4], stageGrid[5];
static char stageImage[PATH_CAP + 1], backgroundImage[PATH_CAP + 1];

EXPORT void At3d_XYZ_SetDelimiters(unsigned char *d)
{
    rd(d, NAME_CAP, xyzDelimiters);
    trace("At3d_XYZ_SetDelimiters \"%s\"", xyzDelimiters);
}

EXPORT void At3d_XYZ_SetRowsColumns(int rows, int cols)
{
    trace("At3d_XYZ_SetRowsColumns %d %d", rows, cols);
    xyzRows = rows; xyzColumns = cols;
}

EXPORT void At3d_XYZ_SetClipRectangle(int r0, int r1, int c0, int c1)
{
    trace("At3d_XYZ_SetClipRectangle %d %d %d %d", r0, r1, c0, c1);
    xyzClip[0] = r0; xyzClip[1] = r1; xyzClip[2] = c0; xyzClip[3] = c1;
}

EXPORT void At3d_XYZ_SetNoDataValue(double v) { trace("At3d_XYZ_SetNoDataValue %g", v); xyzNoData = v; }
EXPORT void At3d_XYZ_SetNoDataReplaceValue(double v) { trace("At3d_XYZ_SetNoDataReplaceValue %g", v); xyzNoDataReplace = v; }
EXPORT void At3d_XYZ_SetScaleFactorZ(double v) { trace("At3d_XYZ_SetScaleFactorZ %g", v); xyzScaleZ = v; }
EXPORT void At3d_XYZ_SetDxfOutFile(unsigned char *name, double scale)
{
    rd(name, PATH_CAP, xyzDxfOut);
    xyzDxfScale = scale;
    trace("At3d_XYZ_SetDxfOutFile \"%s\" %g", xyzDxfOut, scale);
}

EXPORT void At3d_SetBitmapTo3D_ExtrudeHeight(double h)
{
    trace("At3d_SetBitmapTo3D_ExtrudeHeight %g", h);
    bmpExtrudeHeight = h;
}

EXPORT void At3d_SetBitmapToLandscapeValues(double below, double above, double minH, double xy)
{
    trace("At3d_SetBitmapToLandscapeValues %g %g %g %g", below, above, minH, xy);
    bmpLandscape[0] = below; bmpLandscape[1] = above; bmpLandscape[2] = minH; bmpLandscape[3] = xy;
}

EXPORT void At3d_SetStageGrid(double spacing, double width, double depth, double ox, double oy)
{
    trace("At3d_SetStageGrid %g %g %g %g %g", spacing, width, depth, ox, oy);
    stageGrid[0] = spacing; stageGrid[1] = width; stageGrid[2] = depth; stageGrid[3] = ox; stageGrid[4] = oy;
}

EXPORT void At3d_SetStageImage(unsigned char *name)
{
    rd(name, PATH_CAP, stageImage);
    trace("At3d_SetStageImage \"%s\"", stageImage);
}

EXPORT void At3d_SetBackgroundImage(unsigned char *name)
{
    rd(name, PATH_CAP, backgroundImage);
    trace("At3d_SetBackgroundImage \"%s\"", backgroundImage);
}

/* ---- reduce polygons: the chosen layer's counts; the number set is reported back (nothing is
 * reduced) until Stop ---- */
static char reduceLayer[NAME_CAP + 1];
static int reduceNumber;

EXPORT void At3d_StartReducePolygons(int progress)
{
    trace("At3d_StartReducePolygons %d", progress);
    reduceLayer[0] = 0;
}

EXPORT void At3d_GetReducePolygonsData(unsigned char *name, int *v0, int *t0, int *v1, int *t1)
{
    char s[NAME_CAP + 1];
    Layer *l;
    rd(name, NAME_CAP, s);
    l = store_find(s);
    *v0 = l ? l->nv : 0;
    *t0 = l ? l->nf : 0;
    *v1 = l && strcmp(s, reduceLayer) == 0 ? reduceNumber : *v0;
    *t1 = *t0;
    trace("At3d_GetReducePolygonsData \"%s\" -> %d %d %d %d", s, *v0, *t0, *v1, *t1);
}

EXPORT void At3d_SetReducePolygonsNumber(unsigned char *name, int n)
{
    rd(name, NAME_CAP, reduceLayer);
    reduceNumber = n;
    trace("At3d_SetReducePolygonsNumber \"%s\" %d", reduceLayer, n);
}

EXPORT void At3d_StopReducePolygons(int ok)
{
    trace("At3d_StopReducePolygons %d", ok);
    reduceLayer[0] = 0;
}

/* ---- OpenGL lights: light 0 is on, white, over the viewer ---- */
typedef struct { int on; float amb[4], diff[4], spec[4], pos[3]; } Light;
static Light lights[8] = {
    {1, {0, 0, 0, 1}, {1, 1, 1, 1}, {1, 1, 1, 1}, {0, 0, 1}},
};
static float globalAmbient[4] = {0.2f, 0.2f, 0.2f, 1};

EXPORT int At3d_Get_OGL_Global_Ambient_Light(float *rgba)
{
    memcpy(rgba, globalAmbient, sizeof globalAmbient);
    trace("At3d_Get_OGL_Global_Ambient_Light -> %g %g %g %g", rgba[0], rgba[1], rgba[2], rgba[3]);
    return 1;
}

EXPORT int At3d_Set_OGL_Global_Ambient_Light(float *rgba)
{
    trace("At3d_Set_OGL_Global_Ambient_Light %g %g %g %g", rgba[0], rgba[1], rgba[2], rgba[3]);
    memcpy(globalAmbient, rgba, sizeof globalAmbient);
    return 1;
}

EXPORT int At3d_Get_OGL_Directional_Light(int i, int *on, float *amb, float *diff, float *spec, float *pos)
{
    Light *l;
    if (i < 0 || i > 7) { trace("At3d_Get_OGL_Directional_Light %d -> 0", i); return 0; }
    l = &lights[i];
    *on = l->on;
    memcpy(amb, l->amb, sizeof l->amb);
    memcpy(diff, l->diff, sizeof l->diff);
    memcpy(spec, l->spec, sizeof l->spec);
    memcpy(pos, l->pos, sizeof l->pos);
    trace("At3d_Get_OGL_Directional_Light %d -> %d", i, l->on);
    return 1;
}

EXPORT int At3d_Set_OGL_Directional_Light(int i, int on, float *amb, float *diff, float *spec, float *pos)
{
    Light *l;
    trace("At3d_Set_OGL_Directional_Light %d %d %g %g %g %g %g %g %g %g %g %g %g %g %g %g %g", i, on,
          amb[0], amb[1], amb[2], amb[3], diff[0], diff[1], diff[2], diff[3],
          spec[0], spec[1], spec[2], spec[3], pos[0], pos[1], pos[2]);
    if (i < 0 || i > 7) return 0;
    l = &lights[i];
    l->on = on;
    memcpy(l->amb, amb, sizeof l->amb);
    memcpy(l->diff, diff, sizeof l->diff);
    memcpy(l->spec, spec, sizeof l->spec);
    memcpy(l->pos, pos, sizeof l->pos);
    return 1;
}

/* ---- layer materials: transparency is F1 code 9 and F3 code 10 ---- */
EXPORT void At3d_Invert_All_Layer_Transparencies(void)
{
    int i, k;
    trace("At3d_Invert_All_Layer_Transparencies");
    for (i = 0; i < layerCount; i++) {
        layers[i]->f1[9] = 1 - layers[i]->f1[9];
        for (k = 0; k < 3; k++) layers[i]->f3[10][k] = 1 - layers[i]->f3[10][k];
    }
}

EXPORT void At3d_Make_All_Layers_Opaque(void)
{
    int i;
    trace("At3d_Make_All_Layers_Opaque");
    for (i = 0; i < layerCount; i++) {
        layers[i]->f1[9] = 0;
        memset(layers[i]->f3[10], 0, sizeof layers[i]->f3[10]);
    }
}

EXPORT void At3d_Set_White_For_UV_Layers(void) { trace("At3d_Set_White_For_UV_Layers"); }
EXPORT int At3d_Convert_3D_To_2D(void) { trace("At3d_Convert_3D_To_2D"); return 1; }

/* ---- DirectX and Maya names ---- */
static char dxFramePrefix[PATH_CAP + 1], dxMaterialPrefix[PATH_CAP + 1], mayaVersion[NAME_CAP + 1];
static int dxUseFramePrefix, dxUseMaterialPrefix;

EXPORT int At3d_Set_DirectX_Frame_Prefix(int use, unsigned char *prefix)
{
    rd(prefix, PATH_CAP, dxFramePrefix);
    dxUseFramePrefix = use;
    trace("At3d_Set_DirectX_Frame_Prefix %d \"%s\"", use, dxFramePrefix);
    return 1;
}

EXPORT int At3d_Set_DirectX_Material_Prefix(int use, unsigned char *prefix)
{
    rd(prefix, PATH_CAP, dxMaterialPrefix);
    dxUseMaterialPrefix = use;
    trace("At3d_Set_DirectX_Material_Prefix %d \"%s\"", use, dxMaterialPrefix);
    return 1;
}

EXPORT int At3d_Set_Maya_Version(unsigned char *version)
{
    rd(version, NAME_CAP, mayaVersion);
    trace("At3d_Set_Maya_Version \"%s\"", mayaVersion);
    return 1;
}

/* texture renaming is not done */
EXPORT int At3d_Rename_Embedded_Textures(unsigned char *name)
{
    char s[PATH_CAP + 1];
    rd(name, PATH_CAP, s);
    trace("At3d_Rename_Embedded_Textures \"%s\"", s);
    return 1;
}
