/* ---- files: OBJ, buffers, KML values, DEM grid ---- */
