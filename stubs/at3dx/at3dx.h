/*
 * at3dx.h - shared declarations of the at3dx.dll stand-in (see at3dx.c).
 * A stand-in for the at3dx.dll 3D engine, not the engine itself.
 */
#ifndef AT3DX_H
#define AT3DX_H

#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <stdarg.h>
#include <math.h>

#define EXPORT __attribute__((visibility("default")))

#define NAME_CAP 79   /* layer names: at most 79 bytes read, 80 written with the NUL */
#define PATH_CAP 259  /* paths: at most 259 bytes read, 260 written with the NUL */
#define TEXT_CAP 4095 /* free text */
#define FLAG_COUNT 273

/* trace: one line per call into the file that AT3DX_TRACE names */
void trace(const char *fmt, ...);
/* read a caller's string up to NUL, a control or non-ASCII byte, or cap bytes */
void rd(const unsigned char *p, int cap, char *out);
/* the same, keeping tab, CR and LF (text and descriptions) */
void rdtext(const unsigned char *p, int cap, char *out);
/* write s into a caller's buffer of size bytes, NUL-terminated, zero-filled */
void wr(unsigned char *out, int size, const char *s);

extern int flags[FLAG_COUNT];

/* ---- model store ----
 * Every array is malloc'd (NULL when empty) and sized by its count: v, v2 and c hold 3 doubles a
 * vertex, f 3 zero-based vertex indices a face, e2 2 indices an edge. The per-face arrays (uv 6,
 * vnorm 9, vcolor 12, fcolor 3 floats, flayer 1 int a face) are sized by nf, and NULL when the
 * layer has no such data. */
typedef struct Layer {
    int id;                      /* nonzero, never 1 */
    char name[80];
    int nv; double *v;           /* mesh vertices, 3 per vertex */
    int nf; int *f;              /* triangles, 3 indices per face */
    float *uv;                   /* per face 6 (NULL = none) */
    float *vnorm;                /* per face 9 */
    float *vcolor;               /* per face 12 */
    float *fcolor;               /* per face 3 */
    int *flayer;                 /* per face layer pointer */
    int nv2; double *v2;         /* 2D vertices */
    int ne2; int *e2;            /* 2D edges, 2 per edge */
    int nc; double *c;           /* cloud vertices */
    int i1[8];                   /* material I1 codes 100..107 */
    float f1[16];                /* material F1 codes 0..15 */
    float f3[16][3];             /* material F3 codes 0..15 */
    char texture[260], mask[260], parent[80];
    double pivot[3];
    float transform[16];
} Layer;

extern Layer **layers;
extern int layerCount;

Layer *store_find(const char *name);        /* NULL when no such layer */
Layer *store_create(const char *name);      /* existing name: that layer; a new one has the default material */
void store_clear(void);
/* bounding box of all layers' mesh, 2D and cloud vertices: 0 when there are none */
int store_bbox(double mn[3], double mx[3]);
/* bounding box of one layer's vertices: 0 when it has none */
int layer_bbox(const Layer *l, double mn[3], double mx[3]);

#endif
