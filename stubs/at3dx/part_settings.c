/* ---- stored settings: camera, edit, extrude, lights, colour maps, Kerkythea ... ---- */

/* ---- edit session ---- */
static int editWorldAxis;
EXPORT void At3d_Edit_Local_World_Axis_Switch(int flag)
{
    trace("At3d_Edit_Local_World_Axis_Switch %d", flag);
    editWorldAxis = flag;
}

/* ---- OpenGL lights: light 0 is on, white, over the viewer ---- */
typedef struct { int on; float amb[4], diff[4], spec[4], pos[3]; } Light;
static Light lights[8] = {
    {1, {0, 0, 0, 1}, {1, 1, 1, 1}, {1, 1, 1, 1}, {0, 0, 1}},
};
static float globalAmbient[4] = {0.2f, 0.2f, 0.2f, 1};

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

/* ---- DirectX and Maya names ---- */
static char dxFramePrefix[PATH_CAP + 1], dxMaterialPrefix[PATH_CAP + 1];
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
