/*
 * Stand-in for SFClib.dll, the ladder translator the ladder control calls
 * (LadderControl.compilador, cdecl): compilador(TG, TB, out) turns one network into
 * instruction-list lines, written into out (a buffer of at least 8000 characters).
 *
 * TG, the layout, as BlocksToIL writes it: one line per rung row ("\r\n"), cells left to right
 * separated by tabs and closed by "-1". Even columns are wire pieces (HC, HL, V, T0 = tee down,
 * T90 = right rail tee, T180 = tee up, T270 = left rail tee, L0 = corner up-right, L90 = corner
 * up-left, C = cross, 0 = nothing); odd columns are elements: a number (the instruction line in
 * TB with that number), HL (a plain wire) or 0 / empty. Column 0 is the left rail, the last
 * column the right rail and the one before it the outputs.
 * TB, the instructions: "n\tNAME\tARGS\tPRELOAD\tBITARET\tSLPSZE\t#@;..." lines, where NAME is NA,
 * NC, T or CO for contacts and the instruction's name otherwise, and ARGS "-" for none. Each line
 * written ends with its element's "#@;tab;block;x;y".
 *
 * The network is read as a graph (wire pieces joined by their stubs are one node, elements are
 * edges from their left to their right node) and reduced series/parallel from the left rail to
 * the node before each group of outputs. The result is written for an accumulator machine:
 * LD/AND/OR (N, T, C forms for the other contacts), an instruction element as its own line, and
 * the outputs of the group after its logic. A network it can't write answers "ERROR n. text"
 * (1: not series/parallel, 2 and 3: something in parallel that can't be, 0: no output).
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define MAXR 64
#define MAXC 64
#define MAXE 512
#define MAXI 512

enum { SL = 1, SR = 2, SU = 4, SD = 8 };
enum { LEAF, SER, PAR };

typedef struct Expr {
    int type, item, n;
    struct Expr **kid;
} Expr;

typedef struct { int u, v; Expr *e; } Edge;
typedef struct { char name[32]; char args[256]; char pos[64]; } Item;

static char cell[MAXR][MAXC][16];
static int rows, cols, parent[MAXR * MAXC];
static Item items[MAXI];
static Edge edges[MAXE];
static int nedges, errcode;
static char *out;
static size_t outlen, outcap;

static int segs(const char *p)
{
    static const struct { const char *n; int s; } t[] = {
        {"HC", SL | SR}, {"HL", SL | SR}, {"V", SU | SD}, {"T0", SL | SR | SD}, {"T90", SL | SU | SD},
        {"T180", SL | SR | SU}, {"T270", SR | SU | SD}, {"L0", SU | SR}, {"L90", SU | SL}, {"C", SL | SR | SU | SD}};
    for (size_t i = 0; i < sizeof t / sizeof t[0]; i++)
        if (strcmp(p, t[i].n) == 0) return t[i].s;
    return 0;
}

static int find(int a) { return parent[a] == a ? a : (parent[a] = find(parent[a])); }
static void join(int a, int b) { parent[find(a)] = find(b); }
static int node(int r, int c) { return find(r * MAXC + c); }

static Expr *leaf(int item)
{
    Expr *e = calloc(1, sizeof *e);
    e->type = LEAF;
    e->item = item;
    return e;
}

/* Joins a and b into a series or parallel node, flattening children of the same kind. */
static Expr *combine(int type, Expr *a, Expr *b)
{
    Expr *e = calloc(1, sizeof *e), *src[2] = {a, b};
    e->type = type;
    e->kid = calloc((size_t)((a->type == type ? a->n : 1) + (b->type == type ? b->n : 1)), sizeof(Expr *));
    for (int i = 0; i < 2; i++) {
        if (src[i]->type == type)
            for (int k = 0; k < src[i]->n; k++) e->kid[e->n++] = src[i]->kid[k];
        else
            e->kid[e->n++] = src[i];
    }
    return e;
}

static void put(const char *s)
{
    size_t l = strlen(s);
    if (outlen + l + 3 >= outcap) return;
    if (outlen) { memcpy(out + outlen, "\r\n", 2); outlen += 2; }
    memcpy(out + outlen, s, l);
    outlen += l;
    out[outlen] = 0;
}

static const char *contact(int item)
{
    const char *n = items[item].name;
    if (strcmp(n, "NA") == 0) return "";
    if (strcmp(n, "NC") == 0) return "N";
    if (strcmp(n, "T") == 0) return "T";
    if (strcmp(n, "CO") == 0) return "C";
    return NULL;
}

static int is_contact(Expr *e) { return e->type == LEAF && contact(e->item) != NULL; }

/* Writes an element: a contact with the operation given (LD, AND, OR), anything else as is; then
   its cell's position ("#@;tab;block;x;y"), which the compiler reads back for its messages. */
static void put_item(int item, const char *op)
{
    char line[400];
    const char *suffix = contact(item), *args = items[item].args;
    int noargs = args[0] == 0 || strcmp(args, "-") == 0;
    if (suffix)
        snprintf(line, sizeof line, "%s%s%s%s", op, suffix, noargs ? "" : " ", noargs ? "" : args);
    else
        snprintf(line, sizeof line, "%s%s%s", items[item].name, noargs ? "" : " ", noargs ? "" : args);
    if (items[item].pos[0]) snprintf(line + strlen(line), sizeof line - strlen(line), " %s", items[item].pos);
    put(line);
}

static void emit_first(Expr *e);

static void emit_series(Expr *e)
{
    int complex = -1, i;
    for (i = 0; i < e->n; i++)
        if (e->kid[i]->type != LEAF) {
            if (complex >= 0) { errcode = 2; return; }
            complex = i;
        }
    /* A parallel part is worked out first, before the contacts it is in series with; an
       instruction element before it would change meaning, so that can't be done. */
    if (complex > 0)
        for (i = 0; i < complex; i++)
            if (!is_contact(e->kid[i])) { errcode = 2; return; }
    emit_first(e->kid[complex >= 0 ? complex : 0]);
    for (i = 0; i < e->n; i++)
        if (i != (complex >= 0 ? complex : 0)) put_item(e->kid[i]->item, "AND");
}

static void emit_parallel(Expr *e)
{
    int complex = -1, i;
    for (i = 0; i < e->n; i++)
        if (!is_contact(e->kid[i])) {
            if (complex >= 0) { errcode = 3; return; }
            complex = i;
        }
    emit_first(e->kid[complex >= 0 ? complex : 0]);
    for (i = 0; i < e->n; i++)
        if (i != (complex >= 0 ? complex : 0)) put_item(e->kid[i]->item, "OR");
}

static void emit_first(Expr *e)
{
    if (errcode) return;
    if (e->type == LEAF) put_item(e->item, "LD");
    else if (e->type == SER) emit_series(e);
    else emit_parallel(e);
}

/* Reduces the edges between s and t to one expression; NULL with errcode set if it can't. */
static Expr *reduce(int s, int t)
{
    Edge g[MAXE];
    int n = nedges, changed = 1, i, j;
    memcpy(g, edges, sizeof(Edge) * (size_t)n);
    while (changed) {
        changed = 0;
        /* Branches that lead nowhere (a node other than s and t with one wire) drop out. */
        for (i = 0; i < n && !changed; i++)
            for (int end = 0; end < 2 && !changed; end++) {
                int v = end ? g[i].v : g[i].u, deg = 0;
                if (v == s || v == t) continue;
                for (j = 0; j < n; j++) deg += (g[j].u == v) + (g[j].v == v);
                if (deg <= 1) { g[i] = g[--n]; changed = 1; }
            }
        for (i = 0; i < n && !changed; i++)
            for (j = i + 1; j < n && !changed; j++) {
                if (g[i].u == g[j].u && g[i].v == g[j].v) {
                    g[i].e = combine(PAR, g[i].e, g[j].e);
                    g[j] = g[--n];
                    changed = 1;
                } else if (g[i].u == g[j].v && g[i].v == g[j].u) {
                    errcode = 1;
                    return NULL;
                }
            }
        for (i = 0; i < n && !changed; i++) {
            int v = g[i].v, in = -1, outg = -1, deg = 0;
            if (v == s || v == t) continue;
            for (j = 0; j < n; j++) {
                if (g[j].v == v) { deg++; if (in < 0) in = j; else in = -2; }
                if (g[j].u == v) { deg++; outg = j; }
            }
            if (deg != 2) continue;
            if (in < 0 || outg < 0) { errcode = 1; return NULL; }
            g[in].e = combine(SER, g[in].e, g[outg].e);
            g[in].v = g[outg].v;
            g[outg] = g[--n];
            changed = 1;
        }
    }
    if (n == 1 && g[0].u == s && g[0].v == t) return g[0].e;
    errcode = 1;
    return NULL;
}

static void read_layout(const char *tg)
{
    const char *p = tg;
    rows = cols = 0;
    while (*p && rows < MAXR) {
        int c = 0;
        while (*p && *p != '\r' && *p != '\n') {
            const char *q = p;
            while (*q && *q != '\t' && *q != '\r' && *q != '\n') q++;
            if (!(q - p == 2 && strncmp(p, "-1", 2) == 0) && c < MAXC) {
                size_t l = (size_t)(q - p) < sizeof cell[0][0] ? (size_t)(q - p) : sizeof cell[0][0] - 1;
                memcpy(cell[rows][c], p, l);
                cell[rows][c][l] = 0;
                c++;
            }
            p = *q == '\t' ? q + 1 : q;
        }
        if (c > 0) { if (c > cols) cols = c; rows++; }
        while (*p == '\r' || *p == '\n') p++;
    }
}

static void read_items(const char *tb)
{
    const char *p = tb;
    memset(items, 0, sizeof items);
    while (*p) {
        char line[512], *f[8] = {0};
        size_t l = strcspn(p, "\r\n");
        if (l >= sizeof line) l = sizeof line - 1;
        memcpy(line, p, l);
        line[l] = 0;
        p += strcspn(p, "\r\n");
        while (*p == '\r' || *p == '\n') p++;
        int k = 0;
        for (char *s = line; k < 8; k++) {
            f[k] = s;
            s = strchr(s, '\t');
            if (!s) break;
            *s++ = 0;
        }
        int n = atoi(line);
        if (n > 0 && n < MAXI && f[1] && f[2]) {
            snprintf(items[n].name, sizeof items[n].name, "%s", f[1]);
            snprintf(items[n].args, sizeof items[n].args, "%s", f[2]);
            if (f[6] && strncmp(f[6], "#@", 2) == 0) snprintf(items[n].pos, sizeof items[n].pos, "%s", f[6]);
        }
    }
}

int compilador(const char *TG, const char *TB, char *retornoConstructor)
{
    int r, c, s, group[MAXR], done[MAXR] = {0};
    out = retornoConstructor;
    outlen = 0;
    outcap = 8000;
    out[0] = 0;
    errcode = 0;
    nedges = 0;
    read_layout(TG);
    read_items(TB);
    if (rows == 0 || cols < 4) { snprintf(out, outcap, "ERROR 0. red vacía"); return 0; }

    for (r = 0; r < rows; r++)
        for (c = 0; c < cols; c++) parent[r * MAXC + c] = r * MAXC + c;
    /* Wire pieces joined up and down are one node; a plain wire element joins its sides. */
    for (r = 0; r + 1 < rows; r++)
        for (c = 0; c < cols; c += 2)
            if ((segs(cell[r][c]) & SD) && (segs(cell[r + 1][c]) & SU)) join(r * MAXC + c, (r + 1) * MAXC + c);
    for (r = 0; r < rows; r++)
        for (c = 1; c + 1 < cols; c += 2)
            if (strcmp(cell[r][c], "HL") == 0 && (segs(cell[r][c - 1]) & SR) && (segs(cell[r][c + 1]) & SL))
                join(r * MAXC + c - 1, r * MAXC + c + 1);
    for (r = 0; r < rows; r++)
        for (c = 1; c + 2 < cols - 1; c += 2) {
            int item = atoi(cell[r][c]);
            if (item <= 0 || !(segs(cell[r][c - 1]) & SR) || !(segs(cell[r][c + 1]) & SL)) continue;
            if (nedges == MAXE || node(r, c - 1) == node(r, c + 1)) continue;
            edges[nedges++] = (Edge){node(r, c - 1), node(r, c + 1), leaf(item)};
        }

    s = node(0, 0);
    for (r = 0; r < rows; r++) {
        group[r] = -1;
        if (atoi(cell[r][cols - 2]) > 0 && (segs(cell[r][cols - 3]) & SR)) group[r] = node(r, cols - 3);
    }
    for (r = 0; r < rows && !errcode; r++) {
        if (group[r] < 0 || done[r]) continue;
        if (group[r] != s) {
            Expr *e = reduce(s, group[r]);
            if (e) emit_first(e);
        }
        for (int k = r; k < rows; k++)
            if (group[k] == group[r]) { done[k] = 1; put_item(atoi(cell[k][cols - 2]), ""); }
    }
    if (!errcode && outlen == 0) errcode = -1;
    if (errcode) {
        static const char *text[] = {"sin salidas", "la red no es serie ni paralelo",
                                     "un paralelo en serie con otro", "una instrucción en paralelo"};
        snprintf(out, outcap, "ERROR %d. %s", errcode < 0 ? 0 : errcode, text[errcode < 0 ? 0 : errcode]);
        return errcode < 0 ? 0 : errcode;
    }
    return 0;
}
