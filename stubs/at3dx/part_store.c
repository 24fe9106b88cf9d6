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

Layer *store_create(const char *name)
{
    Layer *l = store_find(name);
    if (l) return l;
    l = calloc(1, sizeof(Layer));
    l->id = nextId++;
    snprintf(l->name, sizeof l->name, "%s", name);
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
