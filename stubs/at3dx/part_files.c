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
