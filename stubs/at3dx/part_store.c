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
