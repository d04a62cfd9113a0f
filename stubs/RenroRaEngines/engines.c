/* Stand-in for the native toolpath engine ".\RenroRaEngines.dll" (also named "./RenroRaEngines.dll"),
 * which can't be had here. It reads the XML parameters, DXF chains and STL solids that the add-in
 * writes, computes a plain tool path (raster passes at each depth step, with rapids between) and writes
 * it in the binary record format that ConvertRenroraRecords reads. Jobs run on a thread of their own;
 * their results stay until the process ends. Mapped to by ESPRITRenroRaAddin.dll.config. */
#include <float.h>
#include <math.h>
#include <pthread.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

enum { E_JOB = -1, E_XML = -2, E_DXF = -3, E_STL = -4, E_TOOL = -5, E_STEP = -6, E_WRITE = -7,
       E_MEM = -8, E_CACHE = -9, E_RECORDS = -10, E_KIND = -11, E_LAST = -11 };
static const char *messages[] = { "", "Unknown job id", "Cannot read the parameter (XML) file",
    "Cannot read the geometry (DXF) file", "Cannot read an STL file", "The tool diameter must be greater than zero",
    "The stepover must be greater than zero", "Cannot write the output file", "Out of memory",
    "Cannot read the stock cache file", "Cannot read a previous tool path file",
    "This job has no result of that kind" };
enum { RAPID = 0, LINEAR = 1, ARCCW = 2, ARCCCW = 3, INCREMENTAL = 0x80, XI = 0x40, YI = 0x20, ZI = 0x10,
       RI = 0x08, FI = 0x04, SPINDLESPEED = 4 };
#define NONE (-FLT_MAX)

typedef struct { int type; double x, y, z, f; } Move;
typedef struct { Move *m; int n, cap; } Path;
typedef struct { double x0, y0, x1, y1; int loop, part; } Seg;
typedef struct { Seg *s; int n, cap; } Segs;
typedef struct { float (*v)[9]; int n, cap; } Tris;
typedef struct { double x0, y0, c; int nx, ny; float *top, *bot; } Grid; /* top <= bot: no stock */
typedef struct { char name[64]; double value; } Param;
typedef struct { Param *p; int n; } Params;
typedef struct { int di, dj; float h; } Kern; /* cell offset and height of the tool's bottom there */

#define GROW(a, n, cap) ((n) < (cap) || ((a) = realloc((a), sizeof *(a) * ((cap) = (cap) * 2 + 16))) != NULL)

static char *slurp(const char *path, long *len)
{
    FILE *f = path ? fopen(path, "rb") : NULL;
    char *b = NULL;
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    *len = ftell(f);
    fseek(f, 0, SEEK_SET);
    if (*len >= 0 && (b = malloc(*len + 1)) && fread(b, 1, *len, f) == (size_t)*len) b[*len] = 0;
    else { free(b); b = NULL; }
    fclose(f);
    return b;
}

/* ---------- XML parameters: <first>name</first> ... <value>v</value> ---------- */
static int read_xml(const char *path, Params *ps)
{
    long len;
    char *b = slurp(path, &len), *s = b, *e;
    if (!b) return E_XML;
    ps->n = 0;
    ps->p = NULL;
    while ((s = strstr(s, "<first>")) && (e = strstr(s, "</first>"))) {
        Param *p;
        if (!(ps->p = realloc(ps->p, sizeof *ps->p * (ps->n + 1)))) { free(b); return E_MEM; }
        p = &ps->p[ps->n++];
        s += 7;
        snprintf(p->name, sizeof p->name, "%.*s", (int)(e - s), s);
        s = strstr(e, "<value>");
        p->value = s ? strtod(s + 7, NULL) : 0;
        if (!s) break;
    }
    free(b);
    return ps->n ? 0 : E_XML;
}

static double param(const Params *ps, const char *name, double def)
{
    for (int i = 0; i < ps->n; i++)
        if (!strcmp(ps->p[i].name, name)) return ps->p[i].value;
    return def;
}

/* ---------- DXF: LINE and ARC entities (arcs chorded to tol), layer PART-LOOP-k / MATERIAL-LOOP-k ---------- */
static int add_seg(Segs *g, double x0, double y0, double x1, double y1, const char *layer)
{
    Seg s = { x0, y0, x1, y1, -1, 1 };
    if (!strncmp(layer, "PART-LOOP-", 10)) s.loop = atoi(layer + 10);
    else if (!strncmp(layer, "MATERIAL-LOOP-", 14)) s.loop = atoi(layer + 14), s.part = 0;
    if (!GROW(g->s, g->n, g->cap)) return E_MEM;
    g->s[g->n++] = s;
    return 0;
}

static int flush_entity(Segs *g, int kind, const double *v, const char *layer, double tol)
{
    if (kind == 1) return add_seg(g, v[10], v[20], v[11], v[21], layer);
    if (kind == 2 && v[40] > 0) {
        double a0 = v[50] * M_PI / 180, a1 = v[51] * M_PI / 180, r = v[40], step;
        int n;
        while (a1 <= a0) a1 += 2 * M_PI;
        step = tol < r ? 2 * acos(1 - tol / r) : M_PI / 2;
        n = (int)ceil((a1 - a0) / step);
        n = n < 1 ? 1 : n > 720 ? 720 : n;
        for (int i = 0; i < n; i++) {
            double t0 = a0 + (a1 - a0) * i / n, t1 = a0 + (a1 - a0) * (i + 1) / n;
            if (add_seg(g, v[10] + r * cos(t0), v[20] + r * sin(t0), v[10] + r * cos(t1), v[20] + r * sin(t1), layer))
                return E_MEM;
        }
    }
    return 0;
}

static int read_dxf(const char *path, double tol, Segs *g)
{
    long len;
    char *b = slurp(path, &len), *line, *next, layer[64] = "";
    double v[60] = { 0 };
    int kind = 0, code = -1, err = 0;
    g->n = 0;
    if (!b) return E_DXF;
    for (line = b; line && !err; line = next) {
        if ((next = strchr(line, '\n'))) *next++ = 0;
        while (*line == ' ' || *line == '\t') line++;
        if (code < 0) { code = atoi(line); continue; }
        for (char *e = line + strlen(line); e > line && (e[-1] == ' ' || e[-1] == '\t' || e[-1] == '\r');) *--e = 0;
        if (code == 0) {
            err = flush_entity(g, kind, v, layer, tol);
            kind = !strcmp(line, "LINE") ? 1 : !strcmp(line, "ARC") ? 2 : 0;
            memset(v, 0, sizeof v);
            layer[0] = 0;
        } else if (code == 8) snprintf(layer, sizeof layer, "%s", line);
        else if (code >= 10 && code <= 51) v[code] = strtod(line, NULL);
        code = -1;
    }
    free(b);
    return err;
}

/* Keeps the loops that have a segment on a PART layer (3D boundary: heap chains are MATERIAL only). */
static void keep_part_loops(Segs *g)
{
    int n = 0;
    for (int i = 0; i < g->n; i++) {
        int keep = g->s[i].part;
        for (int k = 0; k < g->n && !keep; k++) keep = g->s[k].part && g->s[k].loop == g->s[i].loop;
        if (keep) g->s[n++] = g->s[i];
    }
    g->n = n;
}

/* ---------- intervals on the line at height y ---------- */
static int cmp_double(const void *a, const void *b)
{
    double d = *(const double *)a - *(const double *)b;
    return (d > 0) - (d < 0);
}

/* Pairs [x0,x1] of the line inside the chains by the even-odd rule; xs holds g->n doubles. */
static int inside(const Segs *g, double y, double *xs)
{
    int n = 0;
    for (int i = 0; i < g->n; i++) {
        const Seg *s = &g->s[i];
        if ((s->y0 <= y) != (s->y1 <= y)) xs[n++] = s->x0 + (y - s->y0) * (s->x1 - s->x0) / (s->y1 - s->y0);
    }
    qsort(xs, n, sizeof *xs, cmp_double);
    return n & ~1;
}

/* The x where a disk of radius r centred on (x, y) touches the segment: one interval (the capsule is convex). */
static int capsule(const Seg *s, double y, double r, double *lo, double *hi)
{
    double l = DBL_MAX, h = -DBL_MAX, dx = s->x1 - s->x0, dy = s->y1 - s->y0, L = hypot(dx, dy), ey = y - s->y0;
    double px[2] = { s->x0, s->x1 }, py[2] = { s->y0, s->y1 };
    for (int k = 0; k < 2; k++)
        if (fabs(y - py[k]) < r) {
            double w = sqrt(r * r - (y - py[k]) * (y - py[k]));
            l = fmin(l, px[k] - w), h = fmax(h, px[k] + w);
        }
    if (L > 0) {
        double a = -DBL_MAX, b = DBL_MAX, c, d;
        if (dy != 0) c = s->x0 + (ey * dx - r * L) / dy, d = s->x0 + (ey * dx + r * L) / dy, a = fmin(c, d), b = fmax(c, d);
        else if (fabs(ey) >= r) a = DBL_MAX;
        if (dx != 0) {
            c = s->x0 - ey * dy / dx, d = s->x0 + (L * L - ey * dy) / dx;
            a = fmax(a, fmin(c, d)), b = fmin(b, fmax(c, d));
        } else if (ey * dy < 0 || ey * dy > L * L) a = DBL_MAX;
        if (a < b) l = fmin(l, a), h = fmax(h, b);
    }
    *lo = l, *hi = h;
    return l < h;
}

/* Row of tool-centre intervals at y: inside the chains, at least r from every segment. Returns pairs in out. */
static int offset_row(const Segs *g, double y, double r, double *xs, double *fb, double *out)
{
    int n = inside(g, y, xs), nf = 0, m = 0;
    for (int i = 0; i < g->n; i++)
        if (capsule(&g->s[i], y, r, &fb[nf], &fb[nf + 1])) nf += 2;
    qsort(fb, nf / 2, 2 * sizeof *fb, cmp_double);
    for (int i = 0; i < n; i += 2) {
        double cur = xs[i], b = xs[i + 1];
        for (int k = 0; k < nf && cur < b && fb[k] < b; k += 2) {
            if (fb[k + 1] <= cur) continue;
            if (fb[k] - cur > 1e-9) out[m++] = cur, out[m++] = fb[k];
            cur = fmax(cur, fb[k + 1]);
        }
        if (b - cur > 1e-9) out[m++] = cur, out[m++] = b;
    }
    return m;
}

/* Rest: keeps of the row's tool-centre intervals (in, m doubles) those from which the tool reaches what the previous
 * tool left. The previous centres lie rp (its radius and stock) from the chains, corners rounded by its smoothing
 * radius s (the centres at rp + s, grown by s). Where the centres at rp + s lie within h = s + previous radius - radius,
 * the tool lies wholly in the previous tool's reach; for h <= 0 that is where the centres at rp + s - h are. The band
 * is gathered from 2n + 1 rows across [y - h, y + h], widened by the gap between them. Sizes in doubles: tmp
 * 3 g->n + 1, cov 2n + 1 times that, out 2n + 2 times that. */
static int rest_row(const Segs *g, double y, double rp, double h, double *xs, double *fb, double *tmp, double *cov,
                    const double *in, int m, double *out)
{
    int n = h > 0 ? 32 : 0, nc = 0, k = 0;
    double pad = n ? h * M_PI / (2 * n) : 0;
    for (int i = -n; i <= n; i++) {
        double a = n ? M_PI / 2 * i / n : 0, w = n ? h * cos(a) : 0;
        int t = offset_row(g, y + (n ? h * sin(a) : 0), n ? rp : rp - h, xs, fb, tmp);
        for (int q = 0; q < t; q += 2) cov[nc++] = tmp[q] - w - pad, cov[nc++] = tmp[q + 1] + w + pad;
    }
    qsort(cov, nc / 2, 2 * sizeof *cov, cmp_double);
    for (int i = 0; i < m; i += 2) {
        double cur = in[i], b = in[i + 1];
        for (int q = 0; q < nc && cur < b && cov[q] < b; q += 2) {
            if (cov[q + 1] <= cur) continue;
            if (cov[q] - cur > 1e-9) out[k++] = cur, out[k++] = cov[q];
            cur = fmax(cur, cov[q + 1]);
        }
        if (b - cur > 1e-9) out[k++] = cur, out[k++] = b;
    }
    return k;
}

/* ---------- paths ---------- */
static int add_move(Path *p, int type, double x, double y, double z, double f)
{
    Move m = { type, x, y, z, f };
    if (!GROW(p->m, p->n, p->cap)) return E_MEM;
    p->m[p->n++] = m;
    return 0;
}

/* One pass: rapid over the start, rapid down to the plunge height, feed down and along, rapid up. */
static int cut_run(Path *p, double x0, double x1, double y, double z, double plunge, double safe, double feed)
{
    return add_move(p, RAPID, x0, y, safe, 0) || add_move(p, RAPID, x0, y, plunge, 0) ||
           add_move(p, LINEAR, x0, y, z, feed) || add_move(p, LINEAR, x1, y, z, feed) ||
           add_move(p, RAPID, x1, y, safe, 0) ? E_MEM : 0;
}

/* The record file of ConvertRenroraRecords: Int16 version, Int32 count, then records with modal axes. */
static int write_records(const Path *p, const char *file, int spindle)
{
    FILE *f = file ? fopen(file, "wb") : NULL;
    int16_t version = 1;
    int32_t count = 0;
    float cur[3] = { 0, 0, 0 }, feed = 0;
    if (!f) return E_WRITE;
    fwrite(&version, 2, 1, f);
    fwrite(&count, 4, 1, f);
    for (int i = 0; i < p->n; i++) {
        float v[3] = { (float)p->m[i].x, (float)p->m[i].y, (float)p->m[i].z }, fr = (float)p->m[i].f;
        unsigned char mask = INCREMENTAL | p->m[i].type;
        for (int k = 0; k < 3; k++)
            if (i == 0 || v[k] != cur[k]) mask |= XI >> k;
        if (p->m[i].type == LINEAR && fr != feed) mask |= FI;
        if (!(mask & (XI | YI | ZI))) continue; /* no motion */
        fwrite(&mask, 1, 1, f);
        for (int k = 0; k < 3; k++)
            if (mask & (XI >> k)) fwrite(&v[k], 4, 1, f), cur[k] = v[k];
        if (mask & FI) fwrite(&fr, 4, 1, f), feed = fr;
        count++;
        if (i == 0 && spindle > 0) {
            unsigned char rec = SPINDLESPEED;
            int32_t s = spindle;
            fwrite(&rec, 1, 1, f), fwrite(&s, 4, 1, f), count++;
        }
    }
    fseek(f, 2, SEEK_SET);
    fwrite(&count, 4, 1, f);
    return fclose(f) ? E_WRITE : count;
}

/* Reads a record file (as ConvertEspritToolpath writes the previous operations) into points; arcs are chorded. */
static int read_records(const char *file, Path *p)
{
    long len, pos = 6;
    unsigned char *b = (unsigned char *)slurp(file, &len);
    float pt[3] = { 0, 0, 0 }, r = 0, fv;
    int32_t count, iv;
    if (!b || len < 6) { free(b); return E_RECORDS; }
    memcpy(&count, b + 2, 4);
#define TAKE(dst) do { if (pos + 4 > len) goto done; memcpy(&(dst), b + pos, 4); pos += 4; } while (0)
    for (int i = 0; i < count && pos < len; i++) {
        unsigned char mask = b[pos++];
        int type = mask & 3;
        double x0 = pt[0], y0 = pt[1], z0 = pt[2];
        if (!(mask & INCREMENTAL)) {
            TAKE(iv);
            if (mask != SPINDLESPEED) pos += iv;
            continue;
        }
        for (int k = 0; k < 3; k++)
            if (mask & (XI >> k)) TAKE(pt[k]);
        if (type >= ARCCW && (mask & RI)) TAKE(r);
        if (type != RAPID && (mask & FI)) TAKE(fv);
        if (type >= ARCCW && p->n > 0 && r > 0) {
            double dx = pt[0] - x0, dy = pt[1] - y0, d = hypot(dx, dy), h, cx, cy, a0, sw;
            int n;
            if (d > 0) {
                h = sqrt(fmax(0, (double)r * r - d * d / 4)) * (type == ARCCCW ? 1 : -1);
                cx = (x0 + pt[0]) / 2 - dy / d * h, cy = (y0 + pt[1]) / 2 + dx / d * h;
                a0 = atan2(y0 - cy, x0 - cx);
                sw = atan2(pt[1] - cy, pt[0] - cx) - a0;
                if (type == ARCCCW && sw < 0) sw += 2 * M_PI;
                if (type == ARCCW && sw > 0) sw -= 2 * M_PI;
                n = 1 + (int)(fabs(sw) * 16 / M_PI);
                for (int k = 1; k < n; k++)
                    if (add_move(p, LINEAR, cx + r * cos(a0 + sw * k / n), cy + r * sin(a0 + sw * k / n),
                                 z0 + (pt[2] - z0) * k / n, 0)) goto done;
            }
        }
        if (add_move(p, type == RAPID ? RAPID : LINEAR, pt[0], pt[1], pt[2], 0)) goto done;
    }
#undef TAKE
done:
    free(b);
    return 0;
}

/* ---------- STL (binary or ASCII) and height grids ---------- */
static int read_stl(const char *path, Tris *t)
{
    long len;
    char *b = slurp(path, &len), *s = NULL;
    uint32_t n = 0;
    if (!b) return E_STL;
    if (len >= 84) memcpy(&n, b + 80, 4);
    if (len >= 84 && 84 + 50L * n == len) {
        for (uint32_t i = 0; i < n; i++, t->n++) {
            if (!GROW(t->v, t->n, t->cap)) { free(b); return E_MEM; }
            memcpy(t->v[t->n], b + 84 + 50L * i + 12, 36);
        }
    } else
        for (int k = 0; (s = strstr(s ? s : b, "vertex")); k = (k + 1) % 3) {
            if (k == 0 && !GROW(t->v, t->n, t->cap)) { free(b); return E_MEM; }
            for (int a = 0; a < 3; a++) t->v[t->n][3 * k + a] = strtof(s + 6 * !a, &s);
            if (k == 2) t->n++;
        }
    free(b);
    return 0;
}

static int read_stls(int n, char **paths, Tris *t)
{
    for (int i = 0; i < n; i++)
        if (read_stl(paths[i], t)) return E_STL;
    return 0;
}

static void bounds(const Tris *t, double *lo, double *hi)
{
    for (int i = 0; i < t->n; i++)
        for (int k = 0; k < 9; k++) lo[k % 3] = fmin(lo[k % 3], t->v[i][k]), hi[k % 3] = fmax(hi[k % 3], t->v[i][k]);
}

static int grid_init(Grid *g, const double *lo, const double *hi, double cell, double margin)
{
    double w = hi[0] - lo[0] + 2 * margin, h = hi[1] - lo[1] + 2 * margin;
    g->c = fmax(cell, sqrt(w * h / 250000));
    g->nx = (int)ceil(w / g->c) + 1, g->ny = (int)ceil(h / g->c) + 1;
    g->x0 = lo[0] - margin, g->y0 = lo[1] - margin;
    g->top = malloc(sizeof(float) * g->nx * g->ny), g->bot = malloc(sizeof(float) * g->nx * g->ny);
    if (!g->top || !g->bot) return E_MEM;
    for (int i = 0; i < g->nx * g->ny; i++) g->top[i] = NONE, g->bot[i] = FLT_MAX;
    return 0;
}

/* Highest (and lowest) z of the triangles over each cell centre; vertices mark their own cell too. */
static void raster(const Grid *g, const Tris *t, float *top, float *bot, float add)
{
    for (int n = 0; n < t->n; n++) {
        const float *v = t->v[n];
        double d = (v[3] - v[0]) * (v[7] - v[1]) - (v[6] - v[0]) * (v[4] - v[1]);
        for (int k = 0; k < 9; k += 3) {
            int i = (int)floor((v[k] - g->x0) / g->c), j = (int)floor((v[k + 1] - g->y0) / g->c);
            if (i >= 0 && j >= 0 && i < g->nx && j < g->ny) top[j * g->nx + i] = fmaxf(top[j * g->nx + i], v[k + 2] + add);
        }
        if (fabs(d) < 1e-12) continue;
        int i0 = (int)floor((fmin(v[0], fmin(v[3], v[6])) - g->x0) / g->c), i1 = (int)((fmax(v[0], fmax(v[3], v[6])) - g->x0) / g->c);
        int j0 = (int)floor((fmin(v[1], fmin(v[4], v[7])) - g->y0) / g->c), j1 = (int)((fmax(v[1], fmax(v[4], v[7])) - g->y0) / g->c);
        for (int j = j0 < 0 ? 0 : j0; j <= j1 && j < g->ny; j++)
            for (int i = i0 < 0 ? 0 : i0; i <= i1 && i < g->nx; i++) {
                double x = g->x0 + (i + 0.5) * g->c, y = g->y0 + (j + 0.5) * g->c;
                double a = ((v[3] - x) * (v[7] - y) - (v[6] - x) * (v[4] - y)) / d;
                double b = ((v[6] - x) * (v[1] - y) - (v[0] - x) * (v[7] - y)) / d, z;
                if (a < -1e-9 || b < -1e-9 || a + b > 1 + 1e-9) continue;
                z = a * v[2] + b * v[5] + (1 - a - b) * v[8];
                top[j * g->nx + i] = fmaxf(top[j * g->nx + i], z + add);
                if (bot) bot[j * g->nx + i] = fminf(bot[j * g->nx + i], z);
            }
    }
}

/* Cells under a tool of radius R and corner radius rc, with the height of its bottom above the tip. */
static Kern *kernel(double c, double R, double rc, int *n)
{
    int m = (int)(R / c) + 1;
    Kern *k = malloc(sizeof *k * (2 * m + 1) * (2 * m + 1));
    *n = 0;
    rc = fmin(fmax(rc, 0), R);
    for (int dj = -m; k && dj <= m; dj++)
        for (int di = -m; di <= m; di++) {
            double r = c * hypot(di, dj), e = r - (R - rc);
            if (r > R && (di || dj)) continue;
            k[(*n)++] = (Kern){ di, dj, e > 0 && rc > 0 ? (float)(rc - sqrt(fmax(0, rc * rc - e * e))) : 0 };
        }
    return k;
}

/* Lowers the stock under the tool with its tip at (x, y, z). */
static void cut_stock(Grid *g, const Kern *k, int nk, double x, double y, double z)
{
    int i = (int)floor((x - g->x0) / g->c), j = (int)floor((y - g->y0) / g->c);
    for (int n = 0; n < nk; n++) {
        int a = i + k[n].di, b = j + k[n].dj, q = b * g->nx + a;
        if (a < 0 || b < 0 || a >= g->nx || b >= g->ny || g->top[q] <= z + k[n].h) continue;
        g->top[q] = (float)(z + k[n].h);
        if (g->top[q] <= g->bot[q]) g->top[q] = NONE;
    }
}

/* ---------- jobs ---------- */
typedef struct {
    int kind, err, joined, spindle;
    volatile double progress;
    pthread_t thread;
    char *xml, *dxf, *cache, **part, **stock, **check, **paths;
    int npart, nstock, ncheck, npaths;
    double *radius, *corner, zmin, tol;
    Path path;
    Grid grid;
} Job;
enum { JOB_2D = 1, JOB_3D, JOB_REST, JOB_STOCK };
static Job **jobs;
static int njobs, capjobs;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER, join_lock = PTHREAD_MUTEX_INITIALIZER;

static int job_2d(Job *j)
{
    Params ps;
    Segs g = { 0 };
    int err = read_xml(j->xml, &ps), rows = 0;
    double *xs = NULL, *fb = NULL, *out = NULL, *row = NULL, *tmp = NULL, *cov = NULL, D, step, doc, top, bottom, r, pc;
    double safe, feed, prev, eps, Dp, s, ymin = DBL_MAX, ymax = -DBL_MAX;
    if (err) return err;
    Dp = param(&ps, "Previous Tool Diameter", 0), s = param(&ps, "Previous Smoothing Radius", 0);
    D = param(&ps, "Tool Diameter", 0), step = param(&ps, "Stepover", 0), doc = param(&ps, "Depth of Cut", 0);
    top = param(&ps, "Top Material Z", 0), feed = param(&ps, "Feedrate", 0), pc = param(&ps, "Plunge Clearance", 0);
    bottom = top - param(&ps, "Total Depth", 0) + param(&ps, "Z Stock to Leave", 0);
    r = D / 2 + param(&ps, "XY Stock to Leave", 0);
    safe = fmax(param(&ps, "Rapid Plane Z", top), top + pc);
    j->spindle = (int)param(&ps, "Spindle Speed", 0);
    err = D <= 0 ? E_TOOL : step <= 0 ? E_STEP : read_dxf(j->dxf, fmax(param(&ps, "Cut Tolerance", 0.001), 1e-6), &g);
    if (!err && (!(xs = malloc(sizeof(double) * (g.n + 1))) || !(fb = malloc(sizeof(double) * (2 * g.n + 1))) ||
                 !(out = malloc(sizeof(double) * 66 * (3 * g.n + 1))) || !(tmp = malloc(sizeof(double) * 2 * (3 * g.n + 1))) ||
                 !(cov = malloc(sizeof(double) * 65 * (3 * g.n + 1)))))
        err = E_MEM;
    for (int i = 0; i < g.n; i++) ymin = fmin(ymin, fmin(g.s[i].y0, g.s[i].y1)), ymax = fmax(ymax, fmax(g.s[i].y0, g.s[i].y1));
    /* rows of intervals (y, count, pairs), from y = ymin + r up by the stepover, the last one at ymax - r */
    eps = 1e-9 * (1 + fabs(ymin) + fabs(ymax) + r);
    for (double y = ymin + r + eps; !err && y <= ymax - r - eps / 2; y = fmin(y + step, y < ymax - r - 2 * eps ? ymax - r - eps : DBL_MAX)) {
        int m = offset_row(&g, y, r, xs, fb, out);
        if (Dp > 0) /* a rest job: only where the previous tool, with its stock and smoothing, did not reach */
            m = rest_row(&g, y, Dp / 2 + param(&ps, "Previous XY Stock to Leave", 0) + s, s + (Dp - D) / 2, xs, fb,
                         tmp + 3 * g.n + 1, cov, memcpy(tmp, out, sizeof(double) * m), m, out);
        if (!(row = realloc(row, sizeof(double) * (rows + 2 + m)))) err = E_MEM;
        else row[rows] = y, row[rows + 1] = m, memcpy(row + rows + 2, out, sizeof(double) * m), rows += 2 + m;
    }
    /* depth steps from the top down to the bottom plus the stock to leave */
    for (double z = prev = top; !err && prev > bottom; prev = z) {
        z = doc > 0 && prev - doc > bottom + 1e-9 ? prev - doc : bottom;
        for (int k = 0; k < rows && !err; k += 2 + (int)row[k + 1])
            for (int m = 0; m < (int)row[k + 1] && !err; m += 2)
                err = cut_run(&j->path, row[k + 2 + m], row[k + 3 + m], row[k], z, fmin(prev + pc, safe), safe, feed);
        j->progress = (top - z) / (top - bottom);
    }
    free(xs), free(fb), free(out), free(row), free(tmp), free(cov), free(g.s), free(ps.p);
    return err;
}

/* The stock cache (see getStockCacheBinaryFile): its grid in c, the file's bytes returned, NULL when unreadable. */
static char *read_cache(const char *path, Grid *c)
{
    long len;
    char *b = slurp(path, &len);
    if (b && len >= 36 && !memcmp(b, "RRSC", 4)) {
        memcpy(&c->nx, b + 4, 4), memcpy(&c->ny, b + 8, 4), memcpy(&c->x0, b + 12, 8), memcpy(&c->y0, b + 20, 8), memcpy(&c->c, b + 28, 8);
        if (len == 36 + 8L * c->nx * c->ny) return b;
    }
    free(b);
    return NULL;
}

/* Stock from the STL files, or from the cache a stock removal job wrote, resampled onto g. */
static int load_stock(Job *j, Grid *g, const Tris *stock, const Tris *part)
{
    if (j->cache) {
        Grid c;
        char *b = read_cache(j->cache, &c);
        if (!b) return E_CACHE;
        for (int jj = 0; jj < g->ny; jj++)
            for (int i = 0; i < g->nx; i++) {
                int a = (int)floor((g->x0 + (i + 0.5) * g->c - c.x0) / c.c), bb = (int)floor((g->y0 + (jj + 0.5) * g->c - c.y0) / c.c);
                if (a < 0 || bb < 0 || a >= c.nx || bb >= c.ny) continue;
                memcpy(&g->top[jj * g->nx + i], b + 36 + 4L * (bb * c.nx + a), 4);
                memcpy(&g->bot[jj * g->nx + i], b + 36 + 4L * (c.nx * c.ny + bb * c.nx + a), 4);
            }
        free(b);
    } else if (stock->n) raster(g, stock, g->top, g->bot, 0);
    else { /* no stock: the part's box */
        double lo[3] = { DBL_MAX, DBL_MAX, DBL_MAX }, hi[3] = { -DBL_MAX, -DBL_MAX, -DBL_MAX };
        bounds(part, lo, hi);
        for (int jj = 0; jj < g->ny; jj++)
            for (int i = 0; i < g->nx; i++) {
                double x = g->x0 + (i + 0.5) * g->c, y = g->y0 + (jj + 0.5) * g->c;
                if (x >= lo[0] && x <= hi[0] && y >= lo[1] && y <= hi[1]) g->top[jj * g->nx + i] = hi[2], g->bot[jj * g->nx + i] = lo[2];
            }
    }
    return 0;
}

/* Z-level roughing: raster rows at each level where stock stands above it and the tool stays off the part. */
static int job_3d(Job *j)
{
    Params ps;
    Tris part = { 0 }, stock = { 0 }, check = { 0 };
    Segs b = { 0 };
    Grid g = { 0 };
    Kern *k = NULL, *kc = NULL, *k0 = NULL;
    float *need = NULL, *hp = NULL, *hc = NULL;
    double *xs = NULL, lo[3] = { DBL_MAX, DBL_MAX, DBL_MAX }, hi[3] = { -DBL_MAX, -DBL_MAX, -DBL_MAX };
    double D, rc, step, doc, top, bottom, safe, pc, feed, smin = DBL_MAX, smax = -DBL_MAX, prev, s, cc, e;
    int err = read_xml(j->xml, &ps), nk = 0, nkc = 0, nk0 = 0, rowstep;
    char *reach = NULL;
    if (err) return err;
    D = param(&ps, "Tool Diameter", 0), rc = param(&ps, "Tool Corner Radius", 0), step = param(&ps, "Stepover", 0);
    doc = param(&ps, "Depth of Cut", 0), top = param(&ps, "Top Material Z", 0), bottom = param(&ps, "Bottom Material Z", 0);
    pc = param(&ps, "Plunge Clearance", 0), feed = param(&ps, "Feedrate", 0);
    s = fmax(param(&ps, "Stock to Leave", 0), 0), cc = fmax(param(&ps, "Check Clearance", 0), 0);
    j->spindle = (int)param(&ps, "Spindle Speed", 0);
    if (D <= 0) { free(ps.p); return E_TOOL; }
    if (step <= 0) { free(ps.p); return E_STEP; }
    if ((err = read_stls(j->npart, j->part, &part)) || (err = read_stls(j->nstock, j->stock, &stock)) ||
        (err = read_stls(j->ncheck, j->check, &check)))
        goto out;
    bounds(&part, lo, hi), bounds(&stock, lo, hi), bounds(&check, lo, hi);
    if (j->cache) { /* the cached stock's extent */
        Grid c;
        char *buf = read_cache(j->cache, &c);
        if (!buf) { err = E_CACHE; goto out; }
        lo[0] = fmin(lo[0], c.x0), lo[1] = fmin(lo[1], c.y0), hi[0] = fmax(hi[0], c.x0 + c.nx * c.c), hi[1] = fmax(hi[1], c.y0 + c.ny * c.c);
        free(buf);
    }
    if (lo[0] > hi[0]) { err = E_STL; goto out; }
    if ((err = grid_init(&g, lo, hi, fmin(step / 2, D / 6), D / 2)) || (err = load_stock(j, &g, &stock, &part))) goto out;
    /* need: lowest tip z at each cell that keeps the tool Stock to Leave off the part and Check Clearance off the
       checks: the tool grown by that much (and by a cell, for the sampling), its tip lowered by as much */
    e = g.c;
    hp = malloc(sizeof(float) * g.nx * g.ny), hc = malloc(sizeof(float) * g.nx * g.ny), need = malloc(sizeof(float) * g.nx * g.ny);
    k = kernel(g.c, D / 2 + s + e, rc + s + e, &nk), kc = kernel(g.c, D / 2 + cc + e, rc + cc + e, &nkc);
    if (!hp || !hc || !need || !k || !kc) { err = E_MEM; goto out; }
    for (int i = 0; i < g.nx * g.ny; i++) hp[i] = hc[i] = need[i] = NONE;
    raster(&g, &part, hp, NULL, (float)(s + e));
    raster(&g, &check, hc, NULL, (float)(cc + e));
    for (int q = 0; q < g.nx * g.ny; q++) {
        int i = q % g.nx, jj = q / g.nx;
        for (int n = 0; n < nk + nkc; n++) {
            const Kern *kn = n < nk ? &k[n] : &kc[n - nk];
            int a = i + kn->di, bb = jj + kn->dj;
            float h = a >= 0 && bb >= 0 && a < g.nx && bb < g.ny ? (n < nk ? hp : hc)[bb * g.nx + a] : NONE;
            if (h != NONE) need[q] = fmaxf(need[q], h - kn->h);
        }
        if (g.top[q] > g.bot[q]) smin = fmin(smin, g.bot[q]), smax = fmax(smax, g.top[q]);
    }
    if (smin > smax) goto out; /* no stock: no path */
    if (top <= bottom) top = smax, bottom = smin;
    top = fmin(top, smax), bottom = fmax(bottom, smin);
    safe = fmax(param(&ps, "Rapid Plane Z", smax + pc), smax + pc);
    /* the boundary limits the tool centres when its file exists */
    if (read_dxf(j->dxf, fmax(param(&ps, "Cut Tolerance", 0.01), 1e-6), &b) == 0) keep_part_loops(&b);
    xs = malloc(sizeof(double) * (b.n + 1)), reach = malloc(g.nx * g.ny), k0 = kernel(g.c, D / 2, 0, &nk0);
    if (!xs || !reach || !k0) { err = E_MEM; goto out; }
    rowstep = (int)fmax(1, floor(step / g.c));
    for (double z = prev = top; !err && prev > bottom; prev = z) {
        z = doc > 0 && prev - doc > bottom + 1e-9 ? prev - doc : bottom;
        memset(reach, 0, g.nx * g.ny); /* the tool centres that would reach stock standing above z */
        for (int q = 0; q < g.nx * g.ny; q++)
            for (int n = 0; n < nk0 && g.top[q] > g.bot[q] && g.top[q] > z + 1e-6; n++) {
                int a = q % g.nx - k0[n].di, bb = q / g.nx - k0[n].dj;
                if (a >= 0 && bb >= 0 && a < g.nx && bb < g.ny) reach[bb * g.nx + a] = 1;
            }
        for (int jj = 0; jj < g.ny && !err; jj += rowstep) {
            double y = g.y0 + (jj + 0.5) * g.c;
            int n = b.n ? inside(&b, y, xs) : 0, start = -1;
            for (int i = 0; i <= g.nx && !err; i++) {
                int q = jj * g.nx + i, ok = i < g.nx && reach[q] && need[q] <= z + 1e-6;
                double x = g.x0 + (i + 0.5) * g.c;
                if (ok && b.n) {
                    int in = 0;
                    for (int m = 0; m < n; m += 2) in |= x >= xs[m] && x <= xs[m + 1];
                    ok = in;
                }
                if (ok && start < 0) start = i;
                if (!ok && start >= 0)
                    err = cut_run(&j->path, g.x0 + (start + 0.5) * g.c, x - g.c, y, z, fmin(prev + pc, safe), safe, feed), start = -1;
            }
        }
        j->progress = (top - z) / (top - bottom);
    }
out:
    free(ps.p), free(part.v), free(stock.v), free(check.v), free(b.s), free(k), free(kc), free(k0), free(reach), free(need), free(hp), free(hc), free(xs);
    free(g.top), free(g.bot);
    return err;
}

/* Removes from the stock what the previous tool paths cut; the result stays in j->grid for the cache. */
static int job_stock(Job *j)
{
    Tris stock = { 0 };
    double lo[3] = { DBL_MAX, DBL_MAX, DBL_MAX }, hi[3] = { -DBL_MAX, -DBL_MAX, -DBL_MAX };
    Grid *g = &j->grid;
    int err = read_stls(j->nstock, j->stock, &stock);
    if (err || !stock.n) { free(stock.v); return E_STL; }
    bounds(&stock, lo, hi);
    if ((err = grid_init(g, lo, hi, fmax(j->tol, 1e-4), 0))) { free(stock.v); return err; }
    raster(g, &stock, g->top, g->bot, 0);
    free(stock.v);
    for (int q = 0; q < g->nx * g->ny; q++) {
        g->bot[q] = fmaxf(g->bot[q], (float)j->zmin);
        if (g->top[q] <= g->bot[q]) g->top[q] = NONE;
    }
    for (int f = 0; f < j->npaths && !err; f++) {
        Path p = { 0 };
        int nk;
        Kern *k = kernel(g->c, j->radius[f], j->corner[f], &nk);
        if (!k || (err = read_records(j->paths[f], &p))) { free(k), free(p.m); return k ? err : E_MEM; }
        for (int i = 1; i < p.n; i++) { /* sample each move at half a cell */
            Move *a = &p.m[i - 1], *b = &p.m[i];
            int n = 1 + (int)(2 * hypot(b->x - a->x, b->y - a->y) / g->c);
            for (int s = 0; s <= n; s++)
                cut_stock(g, k, nk, a->x + (b->x - a->x) * s / n, a->y + (b->y - a->y) * s / n, a->z + (b->z - a->z) * s / n);
        }
        free(k), free(p.m);
        j->progress = (f + 1.0) / j->npaths;
    }
    return 0;
}

static void *run_job(void *arg)
{
    Job *j = arg;
    j->err = j->kind == JOB_2D ? job_2d(j) : j->kind == JOB_STOCK ? job_stock(j) : job_3d(j);
    j->progress = 1;
    return NULL;
}

static char *dup(const char *s) { return s ? strdup(s) : NULL; }
static char **dups(int n, char **s)
{
    char **d = n > 0 && s ? calloc(n, sizeof *d) : NULL;
    for (int i = 0; d && i < n; i++) d[i] = dup(s[i]);
    return d;
}
static double *dupd(int n, const double *s)
{
    double *d = n > 0 && s ? malloc(sizeof *d * n) : NULL;
    if (d) memcpy(d, s, sizeof *d * n);
    return d;
}

/* Registers the job (its inputs copied: the caller's strings die with the call) and starts it. */
static int submit(Job *j)
{
    int id;
    pthread_mutex_lock(&lock);
    if (!GROW(jobs, njobs, capjobs)) { pthread_mutex_unlock(&lock); free(j); return E_MEM; }
    jobs[njobs++] = j;
    id = njobs;
    pthread_mutex_unlock(&lock);
    if (pthread_create(&j->thread, NULL, run_job, j)) run_job(j), j->joined = 1;
    return id;
}

static Job *new_job(int kind)
{
    Job *j = calloc(1, sizeof *j);
    if (j) j->kind = kind;
    return j;
}

static Job *find_job(int id)
{
    Job *j = NULL;
    pthread_mutex_lock(&lock);
    if (id >= 1 && id <= njobs) j = jobs[id - 1];
    pthread_mutex_unlock(&lock);
    return j;
}

/* Waits for the job to finish; used by the progress dialog and by the result getters. */
static Job *wait_job(int id)
{
    Job *j = find_job(id);
    pthread_mutex_lock(&join_lock);
    if (j && !j->joined) pthread_join(j->thread, NULL), j->joined = 1;
    pthread_mutex_unlock(&join_lock);
    return j;
}

int renrora_wait_job(int id) { return wait_job(id) ? 0 : E_JOB; }

int submitRenroRa2dJobXMLDXF(const char *xmlPath, const char *dxfPath, int license)
{
    Job *j = new_job(JOB_2D);
    (void)license;
    if (!j) return E_MEM;
    j->xml = dup(xmlPath), j->dxf = dup(dxfPath);
    return submit(j);
}

static int submit_3d(int kind, const char *xml, int np, char **part, int ns, char **stock, const char *cache, int nc,
                     char **check, const char *boundary)
{
    Job *j = new_job(kind);
    if (!j) return E_MEM;
    j->xml = dup(xml), j->dxf = dup(boundary), j->cache = dup(cache);
    j->part = dups(np, part), j->npart = j->part ? np : 0;
    j->stock = dups(ns, stock), j->nstock = j->stock ? ns : 0;
    j->check = dups(nc, check), j->ncheck = j->check ? nc : 0;
    return submit(j);
}

int submitRenroRa3dJobXMLSTLArrays(const char *xmlPath, int numPart, char **PartPath, int numMaterial, char **MaterialPath,
                                   int numCheck, char **CheckPath, int license)
{
    (void)license;
    return submit_3d(JOB_3D, xmlPath, numPart, PartPath, numMaterial, MaterialPath, NULL, numCheck, CheckPath, NULL);
}

int submitRenroRa3dJobXMLSTLDXFArrays(const char *xmlPath, int numPart, char **PartPath, int numMaterial, char **MaterialPath,
                                      int numCheck, char **CheckPath, const char *BoundaryPath, int license)
{
    (void)license;
    return submit_3d(JOB_3D, xmlPath, numPart, PartPath, numMaterial, MaterialPath, NULL, numCheck, CheckPath, BoundaryPath);
}

int submitRenroRa3dRestJobXMLSTLDXFArrays(const char *xmlPath, int numPart, char **PartPath, const char *stockCachePath,
                                          int numCheck, char **CheckPath, const char *BoundaryPath, int license)
{
    (void)license;
    return submit_3d(JOB_REST, xmlPath, numPart, PartPath, 0, NULL, stockCachePath ? stockCachePath : "", numCheck,
                     CheckPath, BoundaryPath);
}

int submitStockRemoval3xJobSTLArrays(int numMaterial, char **MaterialPath, int numToolPaths, char **ToolPathFiles,
                                     const double *ToolRadius, const double *ToolCornerRadius, double zMin, double Tolerance)
{
    Job *j = new_job(JOB_STOCK);
    if (!j) return E_MEM;
    j->stock = dups(numMaterial, MaterialPath), j->nstock = j->stock ? numMaterial : 0;
    j->paths = dups(numToolPaths, ToolPathFiles), j->radius = dupd(numToolPaths, ToolRadius);
    j->corner = dupd(numToolPaths, ToolCornerRadius), j->npaths = j->paths && j->radius && j->corner ? numToolPaths : 0;
    j->zmin = zMin, j->tol = Tolerance;
    return submit(j);
}

/* Writes the stock left by a stock removal job: "RRSC", Int32 nx, ny, Double x0, y0, cell, Single top[], bottom[]. */
int getStockCacheBinaryFile(int JobID, const char *stockCachePath)
{
    Job *j = wait_job(JobID);
    FILE *f;
    if (!j) return E_JOB;
    if (j->err) return j->err;
    if (j->kind != JOB_STOCK) return E_KIND;
    if (!stockCachePath || !(f = fopen(stockCachePath, "wb"))) return E_WRITE;
    fwrite("RRSC", 1, 4, f), fwrite(&j->grid.nx, 4, 1, f), fwrite(&j->grid.ny, 4, 1, f);
    fwrite(&j->grid.x0, 8, 1, f), fwrite(&j->grid.y0, 8, 1, f), fwrite(&j->grid.c, 8, 1, f);
    fwrite(j->grid.top, 4, (size_t)j->grid.nx * j->grid.ny, f), fwrite(j->grid.bot, 4, (size_t)j->grid.nx * j->grid.ny, f);
    return fclose(f) ? E_WRITE : 0;
}

/* The record count, 0 when the job made no path, or a negative error id. */
int getToolpathRecordsBinaryFile(int JobID, const char *OutputFile)
{
    Job *j = wait_job(JobID);
    if (!j) return E_JOB;
    if (j->err) return j->err;
    if (j->kind == JOB_STOCK) return E_KIND;
    return write_records(&j->path, OutputFile, j->spindle);
}

double getProgress(int JobID)
{
    Job *j = find_job(JobID);
    return j ? j->progress : E_JOB;
}

/* Fills the caller's buffer (1025 chars) with the text of an error id. */
void getErrorMessageFromId(int errId, char *msg)
{
    if (!msg) return;
    if (errId < 0 && errId >= E_LAST) snprintf(msg, 1025, "%s", messages[-errId]);
    else snprintf(msg, 1025, "Unknown error id %d", errId);
}
