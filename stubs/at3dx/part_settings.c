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
