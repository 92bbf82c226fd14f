/*
 * cadstub.c - a stand-in for AutoCAD LT, written for this build of クララ (作図ツール) under Mono.
 *
 * Built into libcadstub.so (gcc -shared -fPIC -O2 -o libcadstub.so cadstub.c) and loaded by
 * Mono through the <dllmap> entries of kurara.exe.config (src/App.config) in place of USER32 and
 * kernel32. It exports the functions src/basWinAPI.vb declares and plays the CAD the program
 * drives by window messages:
 *   - the windows the program searches: the main window "AutoCAD LT <version> - [<drawing>]"
 *     with an MDIClient holding one child per open drawing, and a command bar with the
 *     "Headlands" child whose text is the prompt line; the text window
 *     "AutoCAD LT テキスト ウィンドウ - <drawing>" with the "MountTam" child whose text is the
 *     command history; and one unrelated window.
 *   - WM_COPYDATA to the main window is typed into the command line: UTF-16LE or Shift-JIS (CP932),
 *     told apart by the terminator; CR enters an answer, a space enters the command name at the
 *     command prompt, ESC cancels. A bare Enter at the command prompt is ignored.
 *   - the commands whose prompts the program waits for are followed prompt by prompt (ID, SETVAR
 *     and system variables, -STYLE, -LAYER, _DIMRADIUS/_DIMDIAMETER/_DIMANGULAR/_DIMLINEAR/
 *     _DIMALIGNED, _DXFOUT, SAVEAS, -PLOT, CLOSE, _LEADER, -MTEXT); any other command takes the
 *     answers of the message that started it and ends with that message.
 *   - where the CAD waits for the user (the point of ID, the object of a radius/diameter/angle
 *     dimension, a dimension line position the program did not send) the user acts once at the
 *     end of each message, as the settings below say.
 *
 * Settings (environment variables, read at each use):
 *   CADSTUB_LOG       file to which every answer received is appended, decoded to UTF-8, one line
 *                     per answer (an empty line is a bare Enter). Lines starting "; " are the
 *                     CAD's own events: "; encoding UTF-16|Shift-JIS" when the encoding of the
 *                     messages changes, "; ESC" (from the program), "; ESC (user)", "; pick x,y,z",
 *                     "; pick object", "; open <path>", "; close <path>", "; saveas <path> <format>",
 *                     "; dxfout <path> <version>", "; plot <device> <paper>". Unset: no log.
 *   CADSTUB_NOCAD     1: AutoCAD is not running (only an unrelated window exists).
 *   CADSTUB_VERSION   the release the CAD reports to SETVAR VERSION and shows in its title, and
 *                     which sets the DWG/DXF formats it offers (default 2008).
 *   CADSTUB_POINT     the user's clicks: "x,y[,z]" or several separated by ';', taken in turn by
 *                     each pick (the last one repeats; default 0,0).
 *   CADSTUB_CANCEL    1: the user presses ESC at each pick; wait: the user never answers a pick.
 *   CADSTUB_LAYERS    the layers of a drawing when it becomes current, separated by ';'
 *                     (default "0"); -LAYER N/M adds to them.
 *   CADSTUB_FONTS     the fonts -STYLE accepts, separated by ';' (unset: every font). A .shx font
 *                     also asks whether the style is vertical.
 *   CADSTUB_PLOTTERS  the plot devices (default "なし;DWF6 ePlot.pc3").
 *   CADSTUB_PAPERS    the paper sizes (default "A4;A3;A2;A1;A0").
 *   CADSTUB_OPENED    the state file of the open drawings: one path or name per line, the last
 *                     line being the current drawing (default /tmp/cadstub-<uid>.opened). When it
 *                     does not exist it is made holding CADSTUB_DRAWING. CLOSE removes the last
 *                     line, SAVEAS replaces it, cadopen appends a line. Another state file, or
 *                     one made afresh, is another run of the CAD: the command line, history and
 *                     layers start afresh.
 *   CADSTUB_DRAWING   the drawing open when the state file is made (default "Drawing1.dwg";
 *                     empty: no drawing open, so there is no MDIClient).
 *
 * Opening a drawing: the program runs the drawing file (Process.Start). A drawing of this
 * stand-in is a small executable file whose first line runs stubs/cad/cadopen, which appends the
 * file's path to the state file, e.g.
 *     printf '#!/path/to/cadopen\n' > a.dwg; chmod +x a.dwg
 * SAVEAS writes such a file (the opener taken from the current drawing's first line, else the
 * cadopen next to this library) followed by the answers the drawing received; DXFOUT writes the
 * answers as a plain text file. Paths from the program have their backslashes turned to '/'.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <fnmatch.h>
#include <iconv.h>
#include <libgen.h>
#include <locale.h>
#include <sched.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <unistd.h>

#define EXPORT __attribute__((visibility("default")))

/* ---------------------------------------------------------------- growing strings */
typedef struct { char *s; size_t n, cap; } buf;

static void bput(buf *b, const char *s, size_t n)
{
    if (b->n + n + 1 > b->cap) {
        b->cap = (b->n + n + 1) * 2 + 64;
        b->s = realloc(b->s, b->cap);
    }
    memcpy(b->s + b->n, s, n);
    b->n += n;
    b->s[b->n] = 0;
}
static void bputs(buf *b, const char *s) { bput(b, s, strlen(s)); }
static void bclear(buf *b) { b->n = 0; if (b->s) b->s[0] = 0; }
static const char *bstr(buf *b) { return b->s ? b->s : ""; }
static void bvprintf(buf *b, const char *fmt, va_list ap)
{
    char tmp[4096];
    va_list again;
    va_copy(again, ap);
    int n = vsnprintf(tmp, sizeof tmp, fmt, ap);
    if (n >= 0 && (size_t)n < sizeof tmp) bput(b, tmp, n);
    else if (n >= 0) {
        char *big = malloc(n + 1);
        vsnprintf(big, n + 1, fmt, again);
        bput(b, big, n);
        free(big);
    }
    va_end(again);
}

/* ---------------------------------------------------------------- settings and small helpers */
static const char *env(const char *name, const char *def)
{
    const char *v = getenv(name);
    return v ? v : def;
}

static void scopy(char *d, size_t n, const char *s) { snprintf(d, n, "%s", s ? s : ""); }

static void upper(char *s) { for (; *s; s++) if (*s >= 'a' && *s <= 'z') *s -= 'a' - 'A'; }

/* The i-th element of a ';'-separated list; 0 when there is none. */
static int list_item(const char *list, int i, char *out, size_t n)
{
    const char *p = list;
    for (; i > 0; i--) {
        p = strchr(p, ';');
        if (!p) return 0;
        p++;
    }
    size_t len = strcspn(p, ";");
    if (len >= n) len = n - 1;
    memcpy(out, p, len);
    out[len] = 0;
    return 1;
}

static int in_list(const char *list, const char *s)
{
    char item[512];
    for (int i = 0; list_item(list, i, item, sizeof item); i++)
        if (strcasecmp(item, s) == 0) return 1;
    return 0;
}

static locale_t c_locale(void)
{
    static locale_t c;
    if (!c) c = newlocale(LC_NUMERIC_MASK, "C", (locale_t)0);
    return c;
}

static void fmt4(char *out, size_t n, double v)
{
    locale_t old = uselocale(c_locale());
    snprintf(out, n, "%.4f", v);
    uselocale(old);
}

static void turn_slashes(char *p) { for (; *p; p++) if (*p == '\\') *p = '/'; }

static int file_exists(const char *path)
{
    char p[4096];
    scopy(p, sizeof p, path);
    turn_slashes(p);
    return access(p, F_OK) == 0;
}

/* ---------------------------------------------------------------- log */
static void logline(const char *fmt, ...)
{
    const char *path = getenv("CADSTUB_LOG");
    if (!path || !*path) return;
    FILE *f = fopen(path, "a");
    if (!f) return;
    va_list ap;
    va_start(ap, fmt);
    vfprintf(f, fmt, ap);
    va_end(ap);
    fputc('\n', f);
    fclose(f);
}

/* ---------------------------------------------------------------- the open drawings (state file) */
#define MAXDWG 64
static char dwg[MAXDWG][1024];   /* lines of the state file; the last is the current drawing */
static int ndwg;
static char dwg_current[1024];   /* the current drawing at the last look, to notice a change */
static buf content;              /* the answers the current drawing received */

static void state_path(char *out, size_t n)
{
    const char *p = getenv("CADSTUB_OPENED");
    if (p && *p) scopy(out, n, p);
    else snprintf(out, n, "%s/cadstub-%d.opened", env("TMPDIR", "/tmp"), (int)getuid());
}

static void write_state(void)
{
    char path[1024], tmp[1100];
    state_path(path, sizeof path);
    snprintf(tmp, sizeof tmp, "%s.%d", path, (int)getpid());
    FILE *f = fopen(tmp, "w");
    if (!f) return;
    for (int i = 0; i < ndwg; i++) fprintf(f, "%s\n", dwg[i]);
    fclose(f);
    rename(tmp, path);
}

static void layers_reset(void);
static void restart(void);

/* Reads the state file when it has changed. A drawing that was not in it before has been opened;
 * a new current drawing starts with empty contents and its own layers. Another state file, or a
 * state file made afresh, is another run of the CAD: its command line starts afresh. */
static char session[1024];       /* the state file of this run of the CAD */
static buf state_raw;            /* its contents at the last look */

static void sync_drawings(void)
{
    char path[1024], chunk[4096];
    state_path(path, sizeof path);
    int first = strcmp(path, session) != 0;
    if (first) { scopy(session, sizeof session, path); restart(); }
    FILE *f = fopen(path, "r");
    if (!f) {
        /* A new state file is a new run of the CAD too (a test's fresh start). */
        if (!first) { first = 1; restart(); }
        const char *d = env("CADSTUB_DRAWING", "Drawing1.dwg");
        ndwg = 0;
        if (*d) scopy(dwg[ndwg++], sizeof dwg[0], d);
        write_state();
        f = fopen(path, "r");
    }
    buf raw = { 0 };
    size_t n;
    while (f && (n = fread(chunk, 1, sizeof chunk, f)) > 0) bput(&raw, chunk, n);
    if (f) fclose(f);
    if (!first && strcmp(bstr(&raw), bstr(&state_raw)) == 0) { free(raw.s); return; }

    static char old[MAXDWG][1024];
    int nold = ndwg;
    memcpy(old, dwg, sizeof dwg);
    ndwg = 0;
    for (char *save, *l = strtok_r(raw.s ? raw.s : (char[]){ 0 }, "\r\n", &save); l && ndwg < MAXDWG;
         l = strtok_r(NULL, "\r\n", &save)) {
        scopy(dwg[ndwg++], sizeof dwg[0], l);
        int known = first;
        for (int i = 0; i < nold; i++) if (strcmp(old[i], l) == 0) known = 1;
        if (!known) logline("; open %s", l);
    }
    free(raw.s);
    bclear(&state_raw);
    for (int i = 0; i < ndwg; i++) { bputs(&state_raw, dwg[i]); bputs(&state_raw, "\n"); }

    const char *cur = ndwg ? dwg[ndwg - 1] : "";
    if (first || strcmp(cur, dwg_current) != 0) {
        scopy(dwg_current, sizeof dwg_current, cur);
        bclear(&content);
        layers_reset();
    }
}

static const char *base_name(const char *p)
{
    const char *s = strrchr(p, '/');
    return s ? s + 1 : p;
}

static const char *current_name(void) { return ndwg ? base_name(dwg[ndwg - 1]) : ""; }

/* ---------------------------------------------------------------- windows */
enum {
    H_DESKTOP = 0x10000, H_OTHER = 0x10010, H_MAIN = 0x10020, H_MDI = 0x10021, H_BAR = 0x10022,
    H_HEAD = 0x10023, H_TEXT = 0x10030, H_HIST = 0x10031, H_DOC = 0x10100
};
typedef struct { int h, parent; char title[1200]; const char *cls; } win;
static win wins[MAXDWG + 8];
static int nwins;

static const char *version(void) { return env("CADSTUB_VERSION", "2008"); }

static void add_win(int h, int parent, const char *title, const char *cls)
{
    win *w = &wins[nwins++];
    w->h = h;
    w->parent = parent;
    scopy(w->title, sizeof w->title, title);
    w->cls = cls;
}

static void build_windows(void)
{
    char t[1200];
    nwins = 0;
    add_win(H_OTHER, H_DESKTOP, "Program Manager", "Progman");
    if (strcmp(env("CADSTUB_NOCAD", ""), "1") == 0) return;
    sync_drawings();
    if (ndwg) snprintf(t, sizeof t, "AutoCAD LT %s - [%s]", version(), current_name());
    else snprintf(t, sizeof t, "AutoCAD LT %s", version());
    add_win(H_MAIN, H_DESKTOP, t, "Afx:400000:8");
    if (ndwg) {
        add_win(H_MDI, H_MAIN, "", "MDIClient");
        for (int i = 0; i < ndwg; i++) add_win(H_DOC + i, H_MDI, base_name(dwg[i]), "Afx:400000:b");
    }
    add_win(H_BAR, H_MAIN, "", "AfxControlBar");
    add_win(H_HEAD, H_BAR, "Headlands", "Edit");
    if (ndwg) snprintf(t, sizeof t, "AutoCAD LT テキスト ウィンドウ - %s", current_name());
    else snprintf(t, sizeof t, "AutoCAD LT テキスト ウィンドウ");
    add_win(H_TEXT, H_DESKTOP, t, "Afx:400000:0");
    add_win(H_HIST, H_TEXT, "MountTam", "Edit");
}

static win *find_win(int h)
{
    for (int i = 0; i < nwins; i++) if (wins[i].h == h) return &wins[i];
    return NULL;
}

/* ---------------------------------------------------------------- the command line */
enum st {
    IDLE, GEN, SYSVAL, SETVARN, STY_NAME, STY_FONT, STY_H, STY_W, STY_O, STY_B, STY_U, STY_V,
    ID_PICK, LAY_MAIN, LAY_ARG, LAY_PAT, DIM_SEL, DIM_P1, DIM_P2, DIM_POS, DIM_TXT, DIM_ANG,
    DXF_NAME, DXF_PREC, DXF_VER, DXF_OVER, SAV_FMT, SAV_NAME, SAV_OVER,
    PL_DETAIL, PL_LAYOUT, PL_DEV, PL_PAPER, PL_UNITS, PL_OPT, PL_GO,
    LDR_PT, LDR_TXT, MT_P1, MT_OPT, MT_ARG, MT_TXT
};
static enum st st = IDLE;
static char prompt[2048] = "コマンド: ";
static buf typed;                /* typed but not yet entered */
static buf hist;                 /* the text window's history */
static struct {
    char cmd[64], var[64];
    char a[1024], b[1024], c[256];
    int n;
} cx;

static const char *IDLE_PROMPT = "コマンド: ";
static const char *CANCEL = "*ｷｬﾝｾﾙ*";

static void set_prompt(const char *fmt, ...)
{
    va_list ap;
    va_start(ap, fmt);
    vsnprintf(prompt, sizeof prompt, fmt, ap);
    va_end(ap);
}

static void idle(void) { st = IDLE; set_prompt("%s", IDLE_PROMPT); }

static void hist_line(const char *fmt, ...)
{
    va_list ap;
    va_start(ap, fmt);
    bvprintf(&hist, fmt, ap);
    va_end(ap);
    bputs(&hist, "\r\n");
    if (hist.n > 256 * 1024) {          /* the text window keeps only the latest lines */
        char *cut = strstr(hist.s + hist.n - 192 * 1024, "\r\n");
        if (cut) {
            size_t keep = hist.n - (cut + 2 - hist.s);
            memmove(hist.s, cut + 2, keep + 1);
            hist.n = keep;
        }
    }
}

/* ------------------------------------------------ system variables */
static struct { char name[32]; char val[256]; } vars[256];
static int nvars;

static int is_dim_command(const char *n)
{
    static const char *cmds[] = {
        "DIM", "DIM1", "DIMLINEAR", "DIMALIGNED", "DIMRADIUS", "DIMDIAMETER", "DIMANGULAR",
        "DIMCONTINUE", "DIMBASELINE", "DIMCENTER", "DIMORDINATE", "DIMEDIT", "DIMTEDIT",
        "DIMOVERRIDE", "DIMSTYLE", "DIMJOGGED", "DIMARC", "DIMBREAK", "DIMSPACE", "DIMREGEN",
        "DIMDISASSOCIATE", "DIMREASSOCIATE", "DIMINSPECT", "DIMJOGLINE", NULL
    };
    for (int i = 0; cmds[i]; i++) if (strcmp(n, cmds[i]) == 0) return 1;
    return 0;
}

static int is_sysvar(const char *n)
{
    static const char *names[] = { "FILEDIA", "ISAVEBAK", "PROXYNOTICE", "CELTSCALE", "VERSION", NULL };
    for (int i = 0; names[i]; i++) if (strcmp(n, names[i]) == 0) return 1;
    return strncmp(n, "DIM", 3) == 0 && !is_dim_command(n) && n[3];
}

static char *var_ref(const char *name)
{
    static const char *defaults[][2] = {
        { "FILEDIA", "1" }, { "ISAVEBAK", "1" }, { "PROXYNOTICE", "1" }, { "CELTSCALE", "1.0000" },
        { "DIMTXSTY", "Standard" }, { "DIMPOST", "" }, { "DIMBLK", "" }, { "DIMBLK1", "" },
        { "DIMBLK2", "" }, { "DIMLDRBLK", "" }, { NULL, NULL }
    };
    for (int i = 0; i < nvars; i++) if (strcmp(vars[i].name, name) == 0) return vars[i].val;
    if (nvars == 256) nvars--;
    scopy(vars[nvars].name, sizeof vars[0].name, name);
    scopy(vars[nvars].val, sizeof vars[0].val, "0");
    for (int i = 0; defaults[i][0]; i++)
        if (strcmp(defaults[i][0], name) == 0) scopy(vars[nvars].val, sizeof vars[0].val, defaults[i][1]);
    return vars[nvars++].val;
}

static void sysvar_begin(const char *name)
{
    if (strcmp(name, "VERSION") == 0) {
        hist_line("VERSION = \"%s\" (読み込み専用)", version());
        idle();
        return;
    }
    scopy(cx.var, sizeof cx.var, name);
    set_prompt("%s の新しい値を入力 <%s>: ", name, var_ref(name));
    st = SYSVAL;
}

/* ------------------------------------------------ layers */
#define MAXLAY 512
static char lay_name[MAXLAY][256], lay_state[MAXLAY][32];
static int nlay;
static char lay_current[256];

static void layers_reset(void)
{
    const char *list = env("CADSTUB_LAYERS", "0");
    char item[256];
    nlay = 0;
    for (int i = 0; nlay < MAXLAY && list_item(list, i, item, sizeof item); i++)
        if (*item) { scopy(lay_name[nlay], 256, item); scopy(lay_state[nlay++], 32, "オン"); }
    scopy(lay_current, sizeof lay_current, nlay ? lay_name[0] : "0");
}

static int layer_find(const char *n)
{
    for (int i = 0; i < nlay; i++) if (strcasecmp(lay_name[i], n) == 0) return i;
    return -1;
}

static int layer_make(const char *n)
{
    int i = layer_find(n);
    if (i >= 0 || nlay == MAXLAY) return i;
    scopy(lay_name[nlay], 256, n);
    scopy(lay_state[nlay], 32, "オン");
    return nlay++;
}

/* Sets the state of each layer matching a comma-separated name of s (wildcards allowed). */
static void layers_each(const char *s, const char *state)
{
    char names[1024], *save, *n;
    scopy(names, sizeof names, s);
    for (n = strtok_r(names, ",", &save); n; n = strtok_r(NULL, ",", &save))
        for (int i = 0; i < nlay; i++)
            if (fnmatch(n, lay_name[i], FNM_CASEFOLD) == 0) scopy(lay_state[i], 32, state);
}

static void layer_main_prompt(void)
{
    set_prompt("オプションを指定 [?/作成(M)/設定(S)/新規作成(N)/オン(ON)/オフ(OFF)/色(C)/線種(L)/"
               "線の太さ(LW)/印刷(P)/フリーズ(F)/フリーズ解除(T)/ロック(LO)/ロック解除(U)]: ");
    st = LAY_MAIN;
}

static void layer_option(const char *a)
{
    char o[16];
    scopy(o, sizeof o, a);
    upper(o);
    if (!*a) { idle(); return; }
    if (strcmp(o, "?") == 0) {
        set_prompt("一覧表示する画層名を入力 <*>: ");
        st = LAY_PAT;
        return;
    }
    static const char *opts[] = { "M", "S", "N", "ON", "OFF", "F", "T", "LO", "U", "P", "C", "L", "LW", NULL };
    for (int i = 0; opts[i]; i++) {
        if (strcmp(o, opts[i]) != 0) continue;
        scopy(cx.a, sizeof cx.a, o);
        cx.n = i >= 10 ? 2 : 1;        /* colour, linetype and lineweight name the layers next */
        if (strcmp(o, "C") == 0) set_prompt("色名または色番号を入力 (1-255) または [トゥルーカラー(T)/カラーブック(CO)]: ");
        else if (strcmp(o, "L") == 0) set_prompt("読み込み済みの線種名を入力 または [?] <CONTINUOUS>: ");
        else if (strcmp(o, "LW") == 0) set_prompt("線の太さを入力 (0.0mm - 2.11mm): ");
        else if (strcmp(o, "S") == 0) set_prompt("現在の画層にする画層名を入力 <%s>: ", lay_current);
        else if (strcmp(o, "M") == 0) set_prompt("作成する画層の名前を入力 <%s>: ", lay_current);
        else if (strcmp(o, "N") == 0) set_prompt("新規作成する画層の名前をカンマで区切って入力: ");
        else set_prompt("画層名を入力: ");
        st = LAY_ARG;
        return;
    }
    hist_line("無効なオプション キーワードです。");
}

static void layer_arg(const char *a)
{
    if (--cx.n > 0) {                  /* colour, linetype or lineweight: the layers come next */
        set_prompt("画層名を入力 <%s>: ", lay_current);
        return;
    }
    const char *o = cx.a;
    if (strcmp(o, "S") == 0) {
        if (!*a) ;
        else if (layer_find(a) >= 0) scopy(lay_current, sizeof lay_current, lay_name[layer_find(a)]);
        else hist_line("画層 %s が見つかりません。", a);
    } else if (strcmp(o, "M") == 0) {
        if (*a && layer_make(a) >= 0) scopy(lay_current, sizeof lay_current, lay_name[layer_find(a)]);
    } else if (strcmp(o, "N") == 0) {
        char names[1024], *save, *n;
        scopy(names, sizeof names, a);
        for (n = strtok_r(names, ",", &save); n; n = strtok_r(NULL, ",", &save)) layer_make(n);
    } else if (strcmp(o, "ON") == 0) layers_each(a, "オン");
    else if (strcmp(o, "OFF") == 0) layers_each(a, "オフ");
    else if (strcmp(o, "F") == 0) layers_each(a, "フリーズ");
    else if (strcmp(o, "T") == 0) layers_each(a, "オン");
    layer_main_prompt();
}

static void layer_list(const char *a)
{
    const char *pat = *a ? a : "*";
    int n = 0;
    hist_line("");
    hist_line("画層名                状態      色     線種");
    hist_line("---------------------------------------------------");
    for (int i = 0; i < nlay; i++)
        if (fnmatch(pat, lay_name[i], FNM_CASEFOLD) == 0) {
            hist_line("\"%s\"  \"%s\"  7 (白)  CONTINUOUS", lay_name[i], lay_state[i]);
            n++;
        }
    hist_line("");
    hist_line("現在の画層: %s   一覧表示した画層の数: %d", lay_current, n);
    layer_main_prompt();
}

/* ------------------------------------------------ text styles */
static struct { char name[256], font[256]; } styles[64];
static int nstyles;
static char style_current[256] = "Standard";

static int style_find(const char *n)
{
    if (!nstyles) { scopy(styles[0].name, 256, "Standard"); scopy(styles[0].font, 256, "txt.shx"); nstyles = 1; }
    for (int i = 0; i < nstyles; i++) if (strcasecmp(styles[i].name, n) == 0) return i;
    if (nstyles == 64) return 0;
    scopy(styles[nstyles].name, 256, n);
    scopy(styles[nstyles].font, 256, styles[0].font);
    return nstyles++;
}

static int vertical_font(const char *f)
{
    size_t n = strlen(f);
    return n > 4 && strcasecmp(f + n - 4, ".shx") == 0;
}

/* ------------------------------------------------ picks: the user's clicks */
static int pick_index;
static char pick_list[1024];

static void next_point(char *x, char *y, char *z)
{
    const char *list = env("CADSTUB_POINT", "0,0");
    char item[256];
    double v[3] = { 0, 0, 0 };
    if (strcmp(list, pick_list) != 0) { scopy(pick_list, sizeof pick_list, list); pick_index = 0; }
    int count = 0;
    while (list_item(list, count, item, sizeof item)) count++;
    list_item(list, pick_index < count ? pick_index : count - 1, item, sizeof item);   /* the last repeats */
    pick_index++;
    locale_t old = uselocale(c_locale());
    char *p = item;
    for (int i = 0; i < 3 && *p; i++) {
        v[i] = strtod(p, &p);
        p += strspn(p, " ");
        if (*p != ',') break;
        p++;
    }
    uselocale(old);
    fmt4(x, 32, v[0]);
    fmt4(y, 32, v[1]);
    fmt4(z, 32, v[2]);
}

/* ------------------------------------------------ files */
static void opener_line(char *out, size_t n)
{
    char first[1024] = "";
    if (ndwg) {
        FILE *f = fopen(dwg[ndwg - 1], "r");
        if (f) {
            if (!fgets(first, sizeof first, f)) first[0] = 0;
            fclose(f);
        }
    }
    first[strcspn(first, "\r\n")] = 0;
    if (strncmp(first, "#!", 2) == 0) { scopy(out, n, first); return; }
    Dl_info info;
    char lib[1024] = "./libcadstub.so";
    if (dladdr((void *)opener_line, &info) && info.dli_fname) scopy(lib, sizeof lib, info.dli_fname);
    snprintf(out, n, "#!%s/cadopen", dirname(lib));
}

static int write_drawing(const char *path, int executable)
{
    char p[4096], shebang[1100];
    scopy(p, sizeof p, path);
    turn_slashes(p);
    opener_line(shebang, sizeof shebang);   /* before the drawing's own file may be rewritten */
    FILE *f = fopen(p, "w");
    if (!f) return 0;
    if (executable) fprintf(f, "%s\n", shebang);
    fputs(bstr(&content), f);
    fclose(f);
    if (executable) chmod(p, 0755);
    return 1;
}

static void dwg_formats(char *list, size_t n, char *def, size_t dn)
{
    static const char *years[] = { "2018", "2013", "2010", "2007", "2004", "2000", NULL };
    int v = atoi(version());
    char tmp[512] = "R14(LT98&LT97)";
    for (int i = 5; i >= 0; i--)
        if (v >= atoi(years[i])) {
            snprintf(tmp + strlen(tmp), sizeof tmp - strlen(tmp), "/%s(LT%s)", years[i], years[i]);
            scopy(def, dn, years[i]);
        }
    snprintf(list, n, "%s/DXF(DXF)/テンプレート(T)", tmp);
}

static void dxf_versions(char *list, size_t n, char *def, size_t dn)
{
    static const char *years[] = { "2018", "2013", "2010", "2007", "2004", "2000", NULL };
    int v = atoi(version());
    list[0] = 0;
    def[0] = 0;
    for (int i = 0; years[i]; i++)
        if (v >= atoi(years[i])) {
            if (!def[0]) scopy(def, dn, years[i]);
            snprintf(list + strlen(list), n - strlen(list), "%s(%s)/", years[i], years[i]);
        }
    snprintf(list + strlen(list), n - strlen(list), "R12(R12)");
    if (!def[0]) scopy(def, dn, "R12");
}

/* Is a an option of the list "A(x)/B(y)/...": its name or its key in the parentheses. */
static int option_of(const char *list, const char *a)
{
    char l[512], *save, *o;
    scopy(l, sizeof l, list);
    for (o = strtok_r(l, "/", &save); o; o = strtok_r(NULL, "/", &save)) {
        char *par = strchr(o, '(');
        if (par) {
            char key[64];
            scopy(key, sizeof key, par + 1);
            key[strcspn(key, ")")] = 0;
            *par = 0;
            if (strcasecmp(key, a) == 0) return 1;
        }
        if (strcasecmp(o, a) == 0) return 1;
    }
    return 0;
}

static void default_path(char *out, size_t n, const char *ext)
{
    char d[1024];
    scopy(d, sizeof d, ndwg ? dwg[ndwg - 1] : "Drawing1.dwg");
    char *dot = strrchr(d, '.');
    if (dot && !strchr(dot, '/')) *dot = 0;
    snprintf(out, n, "%s%s", d, ext);
}

static void dxf_prec_prompt(void)
{
    set_prompt("精度として小数点以下の桁数を入力 (0 ～ 16) または [オブジェクト(O)/バージョン(V)/バイナリ(B)] <16>: ");
    st = DXF_PREC;
}

static void dxf_write(void)
{
    char p[1024];
    scopy(p, sizeof p, cx.a);
    turn_slashes(p);
    if (write_drawing(cx.a, 0)) logline("; dxfout %s %s", p, cx.c);
    else hist_line("%s に書き込めません。", cx.a);
    idle();
}

static void saveas_write(void)
{
    char p[1024];
    scopy(p, sizeof p, cx.a);
    turn_slashes(p);
    int dxf = strcasecmp(cx.c, "DXF") == 0;
    if (!write_drawing(cx.a, !dxf)) {
        hist_line("%s に書き込めません。", cx.a);
        idle();
        return;
    }
    logline("; saveas %s %s", p, cx.c);
    if (ndwg && !dxf) {            /* the drawing now goes by its new name */
        scopy(dwg[ndwg - 1], sizeof dwg[0], p);
        write_state();
        scopy(dwg_current, sizeof dwg_current, p);   /* the same drawing: keep contents and layers */
    }
    idle();
}

/* ------------------------------------------------ plotting */
static const char *plotters(void) { return env("CADSTUB_PLOTTERS", "なし;DWF6 ePlot.pc3"); }
static const char *papers(void) { return env("CADSTUB_PAPERS", "A4;A3;A2;A1;A0"); }

static void plot_device_prompt(void)
{
    char d[256] = "";
    list_item(plotters(), 0, d, sizeof d);
    set_prompt("出力デバイスの名前を入力 または [?] <%s>: ", d);
    st = PL_DEV;
}

static void plot_paper_prompt(void)
{
    char d[256] = "";
    list_item(papers(), 0, d, sizeof d);
    set_prompt("用紙サイズを入力してください または [?] <%s>: ", d);
    st = PL_PAPER;
}

static void list_quoted(const char *title, const char *list)
{
    char item[512];
    hist_line("%s", title);
    for (int i = 0; list_item(list, i, item, sizeof item); i++) hist_line("\"%s\"", item);
}

static const char *plot_options[] = {
    "図面の方向を入力 [縦(P)/横(L)] <横>: ",
    "上下を反転して印刷しますか? [はい(Y)/いいえ(N)] <いいえ>: ",
    "印刷領域を指定 [表示(D)/範囲(E)/図面範囲(L)/ビュー(V)/窓(W)] <表示>: ",
    "印刷尺度を指定 (印刷時のミリ=図面単位) または [フィット(F)] <フィット>: ",
    "印刷オフセットを指定 (x,y) または [中心(C)] <0.00,0.00>: ",
    "印刷スタイルを使用して印刷しますか? [はい(Y)/いいえ(N)] <はい>: ",
    "印刷スタイル テーブル名を指定 または [?] (なし の場合は . を入力) <>: ",
    "線の太さを印刷しますか? [はい(Y)/いいえ(N)] <はい>: ",
    "シェーディング印刷の設定を指定 [表示(A)/ワイヤフレーム(W)/隠線処理(H)/レンダリング(R)] <表示>: ",
    "ファイルに書き出しますか [はい(Y)/いいえ(N)] <いいえ>: ",
    "ページ設定への変更を保存しますか [はい(Y)/いいえ(N)] <いいえ>: ",
    NULL
};

/* ------------------------------------------------ a command starts */
static void dim_pos_prompt(void)
{
    if (strcmp(cx.cmd, "DIMANGULAR") == 0)
        set_prompt("円弧寸法線の位置を指定してください または [マルチテキスト(M)/寸法値(T)/角度(A)/四半円(Q)]: ");
    else if (strcmp(cx.cmd, "DIMRADIUS") == 0 || strcmp(cx.cmd, "DIMDIAMETER") == 0)
        set_prompt("寸法線の位置を指定してください または [マルチテキスト(M)/寸法値(T)/角度(A)]: ");
    else
        set_prompt("寸法線の位置を指定してください または [マルチテキスト(M)/寸法値(T)/角度(A)/水平(H)/垂直(V)/回転(R)]: ");
    st = DIM_POS;
}

static void command(const char *a)
{
    char n[64];
    while (*a == '_' || *a == '.' || *a == '\'') a++;
    scopy(n, sizeof n, a);
    upper(n);
    memset(&cx, 0, sizeof cx);
    scopy(cx.cmd, sizeof cx.cmd, n);

    if (strcmp(n, "ID") == 0) { set_prompt("点を指定: "); st = ID_PICK; }
    else if (strcmp(n, "SETVAR") == 0) { set_prompt("変数名を入力 または [?]: "); st = SETVARN; }
    else if (is_sysvar(n)) sysvar_begin(n);
    else if (strcmp(n, "-STYLE") == 0) {
        set_prompt("文字スタイル名を入力 または [?] <%s>: ", style_current);
        st = STY_NAME;
    } else if (strcmp(n, "-LAYER") == 0) {
        hist_line("現在の画層: %s", lay_current);
        layer_main_prompt();
    } else if (strcmp(n, "DIMRADIUS") == 0 || strcmp(n, "DIMDIAMETER") == 0) {
        set_prompt("円弧または円を選択: ");
        st = DIM_SEL;
    } else if (strcmp(n, "DIMANGULAR") == 0) {
        set_prompt("円弧、円、線分を選択 または <頂点を指定>: ");
        st = DIM_SEL;
    } else if (strcmp(n, "DIMLINEAR") == 0 || strcmp(n, "DIMALIGNED") == 0) {
        set_prompt("1 本目の寸法補助線の起点を指定 または <オブジェクトを選択>: ");
        st = DIM_P1;
    } else if (strcmp(n, "DXFOUT") == 0 || strcmp(n, "SAVEAS") == 0 || strcmp(n, "CLOSE") == 0) {
        if (!ndwg) { hist_line("図面が開かれていません。"); idle(); }
        else if (n[0] == 'C') {
            logline("; close %s", dwg[ndwg - 1]);
            ndwg--;
            write_state();
            idle();
        } else if (n[0] == 'D') {
            char def[1024], vl[256];
            default_path(def, sizeof def, ".dxf");
            dxf_versions(vl, sizeof vl, cx.c, sizeof cx.c);   /* cx.c: the default version */
            set_prompt("ファイル名を入力 <%s>: ", def);
            st = DXF_NAME;
        } else {
            char list[512];
            dwg_formats(list, sizeof list, cx.c, sizeof cx.c);
            set_prompt("現在の図面ファイル形式を入力 [%s] <%s>: ", list, cx.c);
            st = SAV_FMT;
        }
    } else if (strcmp(n, "-PLOT") == 0) {
        set_prompt("詳細な印刷設定 [はい(Y)/いいえ(N)] <いいえ>: ");
        st = PL_DETAIL;
    } else if (strcmp(n, "LEADER") == 0) { set_prompt("引出線の始点を指定: "); st = LDR_PT; }
    else if (strcmp(n, "-MTEXT") == 0) {
        hist_line("現在の文字スタイル: %s", style_current);
        set_prompt("最初のコーナーを指定: ");
        st = MT_P1;
    } else if (strcmp(n, "GRAPHSCR") == 0 || strcmp(n, "TEXTSCR") == 0 || strcmp(n, "REGEN") == 0 ||
               strcmp(n, "REDRAW") == 0) idle();
    else { set_prompt("点または値を入力: "); st = GEN; }
}

/* ------------------------------------------------ an answer is entered */
static int is_yes(const char *a) { return strcasecmp(a, "Y") == 0 || strcmp(a, "はい") == 0; }

static void answer(const char *a)
{
    if (st == IDLE && !*a) return;
    logline("%s", a);
    bputs(&content, a);
    bputs(&content, "\n");
    hist_line("%s%s", prompt, a);

    char u[64];
    scopy(u, sizeof u, a);
    upper(u);
    switch (st) {
    case IDLE: command(a); break;
    case GEN: break;
    case SYSVAL:
        if (*a) scopy(var_ref(cx.var), 256, strcmp(a, ".") == 0 ? "" : a);
        idle();
        break;
    case SETVARN: {
        char n[64];
        scopy(n, sizeof n, a);
        upper(n);
        if (is_sysvar(n)) sysvar_begin(n);
        else { hist_line("変数名が見つかりません。"); idle(); }
        break;
    }
    case STY_NAME: {
        int i = style_find(*a ? a : style_current);
        scopy(cx.a, sizeof cx.a, styles[i].name);
        set_prompt("フォント名またはフォント ファイル名を指定 <%s>: ", styles[i].font);
        st = STY_FONT;
        break;
    }
    case STY_FONT: {
        int i = style_find(cx.a);
        const char *fonts = getenv("CADSTUB_FONTS");
        if (*a && fonts && !in_list(fonts, a)) {
            hist_line("フォント %s を開けません。*無効*", a);
            idle();
            break;
        }
        if (*a) scopy(styles[i].font, 256, a);
        set_prompt("高さを指定 <0.0000>: ");
        st = STY_H;
        break;
    }
    case STY_H: set_prompt("幅係数を指定 <1.0000>: "); st = STY_W; break;
    case STY_W: set_prompt("傾斜角度を指定 <0>: "); st = STY_O; break;
    case STY_O: set_prompt("反対向きに表示しますか? [はい(Y)/いいえ(N)] <いいえ>: "); st = STY_B; break;
    case STY_B: set_prompt("上下反転して表示しますか? [はい(Y)/いいえ(N)] <いいえ>: "); st = STY_U; break;
    case STY_U:
        if (vertical_font(styles[style_find(cx.a)].font)) {
            set_prompt("縦書きにしますか? [はい(Y)/いいえ(N)] <いいえ>: ");
            st = STY_V;
            break;
        }
        /* fall through */
    case STY_V:
        scopy(style_current, sizeof style_current, cx.a);
        hist_line("%s は現在の文字スタイルです。", cx.a);
        idle();
        break;
    case ID_PICK: {                     /* a point typed instead of clicked */
        char x[64] = "", y[64] = "", z[64] = "0.0000";
        if (sscanf(a, "%63[^,],%63[^,],%63s", x, y, z) >= 2) {
            hist_line("%s X = %s     Y = %s     Z = %s", prompt, x, y, z);
            idle();
        } else hist_line("点または選択オプション キーワードが必要です。");
        break;
    }
    case LAY_MAIN: layer_option(a); break;
    case LAY_ARG: layer_arg(a); break;
    case LAY_PAT: layer_list(a); break;
    case DIM_SEL: break;                /* only a pick selects an object */
    case DIM_P1: set_prompt("2 本目の寸法補助線の起点を指定: "); st = DIM_P2; break;
    case DIM_P2: dim_pos_prompt(); break;
    case DIM_POS:
        if (strcmp(u, "T") == 0 || strcmp(u, "M") == 0) { set_prompt("寸法値を入力 <>: "); st = DIM_TXT; }
        else if (strcmp(u, "A") == 0 || strcmp(u, "R") == 0) { set_prompt("角度を指定: "); st = DIM_ANG; }
        else if (strcmp(u, "H") == 0 || strcmp(u, "V") == 0 || strcmp(u, "Q") == 0 || !*a) dim_pos_prompt();
        else idle();                    /* the dimension line position */
        break;
    case DIM_TXT: case DIM_ANG: dim_pos_prompt(); break;
    case DXF_NAME: {
        char def[1024];
        default_path(def, sizeof def, ".dxf");
        scopy(cx.a, sizeof cx.a, *a ? a : def);
        dxf_prec_prompt();
        break;
    }
    case DXF_PREC: {
        char *end;
        long p = strtol(a, &end, 10);
        if (strcmp(u, "V") == 0) {
            char vl[256], def[32];
            dxf_versions(vl, sizeof vl, def, sizeof def);
            set_prompt("バージョンを入力 [%s] <%s>: ", vl, cx.c);
            st = DXF_VER;
        } else if (strcmp(u, "O") == 0) hist_line("オブジェクトが選択されていません。");
        else if (strcmp(u, "B") == 0 || !*a || (!*end && p >= 0 && p <= 16)) {
            if (file_exists(cx.a)) {
                set_prompt("%s は既に存在します。置き換えますか? [はい(Y)/いいえ(N)] <いいえ>: ", cx.a);
                st = DXF_OVER;
            } else dxf_write();
        } else hist_line("0 から 16 までの整数、またはオプション キーワードが必要です。");
        break;
    }
    case DXF_VER: {
        char vl[256], def[32];
        dxf_versions(vl, sizeof vl, def, sizeof def);
        if (!*a) dxf_prec_prompt();
        else if (option_of(vl, a)) { scopy(cx.c, sizeof cx.c, u); dxf_prec_prompt(); }
        else hist_line("無効なオプション キーワードです。");
        break;
    }
    case DXF_OVER: if (is_yes(a)) dxf_write(); else idle(); break;
    case SAV_FMT: {
        char list[512], def[32];
        dwg_formats(list, sizeof list, def, sizeof def);
        if (*a && !option_of(list, a)) { hist_line("無効なオプション キーワードです。"); break; }
        if (*a) scopy(cx.c, sizeof cx.c, u);
        set_prompt("図面ファイル名を入力 <%s>: ", ndwg ? dwg[ndwg - 1] : "");
        st = SAV_NAME;
        break;
    }
    case SAV_NAME:
        scopy(cx.a, sizeof cx.a, *a ? a : (ndwg ? dwg[ndwg - 1] : ""));
        if (file_exists(cx.a)) {
            set_prompt("%s は既に存在します。置き換えますか? [はい(Y)/いいえ(N)] <いいえ>: ", cx.a);
            st = SAV_OVER;
        } else saveas_write();
        break;
    case SAV_OVER: if (is_yes(a)) saveas_write(); else idle(); break;
    case PL_DETAIL: set_prompt("レイアウト名を入力 または [?] <モデル>: "); st = PL_LAYOUT; break;
    case PL_LAYOUT:
        if (strcmp(a, "?") == 0) hist_line("レイアウト: モデル");
        else plot_device_prompt();
        break;
    case PL_DEV:
        if (strcmp(a, "?") == 0) { list_quoted("使用可能な印刷デバイス:", plotters()); plot_device_prompt(); }
        else if (!*a || in_list(plotters(), a)) {
            if (!*a) list_item(plotters(), 0, cx.a, sizeof cx.a);
            else scopy(cx.a, sizeof cx.a, a);
            plot_paper_prompt();
        } else { hist_line("その印刷デバイスは見つかりません。"); plot_device_prompt(); }
        break;
    case PL_PAPER:
        if (strcmp(a, "?") == 0) { list_quoted("使用可能な用紙サイズ:", papers()); plot_paper_prompt(); }
        else if (!*a || in_list(papers(), a)) {
            if (!*a) list_item(papers(), 0, cx.b, sizeof cx.b);
            else scopy(cx.b, sizeof cx.b, a);
            set_prompt("用紙単位を入力してください [インチ(I)/ミリ(M)] <ミリ>: ");
            st = PL_UNITS;
        } else { hist_line("その用紙サイズは見つかりません。"); plot_paper_prompt(); }
        break;
    case PL_UNITS: case PL_OPT:
        if (st == PL_UNITS) cx.n = 0;
        if (plot_options[cx.n]) { set_prompt("%s", plot_options[cx.n++]); st = PL_OPT; }
        else { set_prompt("印刷を続けますか [はい(Y)/いいえ(N)] <いいえ>: "); st = PL_GO; }
        break;
    case PL_GO:
        if (is_yes(a)) { logline("; plot %s %s", cx.a, cx.b); hist_line("%s に印刷しています。", cx.a); }
        idle();
        break;
    case LDR_PT:
        if (!*a && cx.n >= 1) { set_prompt("注釈の最初の行を入力 または <オプション>: "); st = LDR_TXT; }
        else if (*a) { cx.n++; set_prompt("次の点を指定 または [注釈(A)/書式(F)/元に戻す(U)] <注釈>: "); }
        break;
    case LDR_TXT:
        if (*a) set_prompt("注釈の次の行を入力: ");
        else idle();
        break;
    case MT_P1:
        set_prompt("もう一方のコーナーを指定 または [高さ(H)/位置合わせ(J)/行間隔(L)/回転(R)/スタイル(S)/幅(W)]: ");
        st = MT_OPT;
        break;
    case MT_OPT:
        if (strcmp(u, "H") == 0 || strcmp(u, "J") == 0 || strcmp(u, "L") == 0 || strcmp(u, "R") == 0 ||
            strcmp(u, "S") == 0 || strcmp(u, "W") == 0) {
            scopy(cx.a, sizeof cx.a, u);
            set_prompt("%s の値を指定: ", u);
            st = MT_ARG;
        } else { set_prompt("MText: "); st = MT_TXT; }
        break;
    case MT_ARG:
        set_prompt("もう一方のコーナーを指定 または [高さ(H)/位置合わせ(J)/行間隔(L)/回転(R)/スタイル(S)/幅(W)]: ");
        st = MT_OPT;
        break;
    case MT_TXT: if (!*a) idle(); break;
    }
}

/* ESC: the command line is cleared and the command cancelled. */
static void escape(void)
{
    logline("; ESC");
    hist_line("%s%s%s", prompt, bstr(&typed), CANCEL);
    bclear(&typed);
    idle();
}

/* The end of a message: a command that takes only what the message gave ends, and where the CAD
 * waits for the user, the user acts once. */
static void end_of_message(void)
{
    if (st == GEN && !typed.n) { idle(); return; }
    if (typed.n || (st != ID_PICK && st != DIM_SEL && st != DIM_POS)) return;
    const char *c = env("CADSTUB_CANCEL", "");
    if (strcmp(c, "wait") == 0) return;
    if (strcmp(c, "1") == 0) {
        hist_line("%s%s", prompt, CANCEL);
        logline("; ESC (user)");
        idle();
        return;
    }
    if (st == DIM_SEL) {
        logline("; pick object");
        hist_line("%s", prompt);
        dim_pos_prompt();
        return;
    }
    char x[32], y[32], z[32];
    next_point(x, y, z);
    logline("; pick %s,%s,%s", x, y, z);
    if (st == ID_PICK) hist_line("%s X = %s     Y = %s     Z = %s", prompt, x, y, z);
    else hist_line("%s%s,%s", prompt, x, y);
    idle();
}

static void type_text(const char *s, size_t n)
{
    for (size_t i = 0; i < n; i++) {
        char c = s[i];
        if (c == '\r' || (c == ' ' && st == IDLE && typed.n)) {
            char *a = strdup(bstr(&typed));
            bclear(&typed);
            answer(a);
            free(a);
        } else if (c == 0x1b) escape();
        else if (c == ' ' && st == IDLE) ;          /* a space at the empty command prompt */
        else if (c != '\n') bput(&typed, &c, 1);
    }
    end_of_message();
}

/* ------------------------------------------------ WM_COPYDATA */
typedef struct { uintptr_t dwData; uint32_t cbData; void *lpData; } COPYDATASTRUCT;
static const char *last_encoding = "";

static void copydata(const COPYDATASTRUCT *cds)
{
    const unsigned char *p = cds->lpData;
    size_t n = cds->cbData;
    if (!p) return;
    int utf16 = n >= 2 && n % 2 == 0 && p[n - 1] == 0 && p[n - 2] == 0;
    const char *enc = utf16 ? "UTF-16" : "Shift-JIS";
    if (strcmp(enc, last_encoding) != 0) { logline("; encoding %s", enc); last_encoding = enc; }
    if (utf16) n -= 2;
    else if (n && p[n - 1] == 0) n--;

    iconv_t cd = iconv_open("UTF-8", utf16 ? "UTF-16LE" : "CP932");
    size_t outcap = n * 3 + 4, outleft = outcap, inleft = n;
    char *out = malloc(outcap), *o = out, *in = (char *)p;
    while (inleft > 0 && iconv(cd, &in, &inleft, &o, &outleft) == (size_t)-1) {
        if (errno != EILSEQ && errno != EINVAL) break;
        *o++ = '?';
        outleft--;
        in += utf16 ? 2 : 1;
        inleft = inleft > (utf16 ? 2u : 1u) ? inleft - (utf16 ? 2 : 1) : 0;
    }
    iconv_close(cd);
    type_text(out, o - out);
    free(out);
}

/* A run of the CAD starts: the command line, the history, the variables and styles as set up. */
static void restart(void)
{
    idle();
    bclear(&typed);
    bclear(&hist);
    nvars = 0;
    nstyles = 0;
    scopy(style_current, sizeof style_current, "Standard");
    pick_list[0] = 0;
    pick_index = 0;
    last_encoding = "";
}

/* ---------------------------------------------------------------- exported API */
static buf textbuf;

static const char *window_text(win *w)
{
    if (w->h == H_HEAD || w->h == H_HIST) {
        bclear(&textbuf);
        if (w->h == H_HIST) bputs(&textbuf, bstr(&hist));
        bputs(&textbuf, prompt);
        bputs(&textbuf, bstr(&typed));
        return bstr(&textbuf);
    }
    return w->title;
}

/* Copies at most max bytes of s, not cutting a UTF-8 character, and a NUL. */
static int copy_out(char *dst, int max, const char *s)
{
    int n = strlen(s);
    if (n > max) {
        n = max < 0 ? 0 : max;
        while (n > 0 && ((unsigned char)s[n] & 0xC0) == 0x80) n--;
    }
    memcpy(dst, s, n);
    dst[n] = 0;
    return n;
}

typedef int32_t (*enum_proc)(int32_t hwnd, void *lparam);
typedef int32_t (*enum_child_proc)(int32_t hwnd, int32_t lparam);

EXPORT int32_t EnumWindows(enum_proc cb, void *lparam)
{
    int hs[MAXDWG + 8], n = 0;
    build_windows();
    for (int i = 0; i < nwins; i++) if (wins[i].parent == H_DESKTOP) hs[n++] = wins[i].h;
    for (int i = 0; i < n; i++) if (!cb(hs[i], lparam)) break;
    return 1;
}

static void descendants(int parent, int *hs, int *n)
{
    for (int i = 0; i < nwins; i++)
        if (wins[i].parent == parent) {
            hs[(*n)++] = wins[i].h;
            descendants(wins[i].h, hs, n);
        }
}

EXPORT int32_t EnumChildWindows(int32_t parent, enum_child_proc cb, int32_t lparam)
{
    int hs[MAXDWG + 8], n = 0;
    build_windows();
    if (parent == 0 || parent == H_DESKTOP) {
        for (int i = 0; i < nwins; i++) if (wins[i].parent == H_DESKTOP) hs[n++] = wins[i].h;
    } else descendants(parent, hs, &n);
    for (int i = 0; i < n; i++) if (!cb(hs[i], lparam)) break;
    return 1;
}

EXPORT int32_t GetWindowTextLength(intptr_t hwnd)
{
    build_windows();
    win *w = find_win((int32_t)hwnd);
    return w ? (int32_t)strlen(w->title) : 0;
}

EXPORT int32_t GetWindowText(intptr_t hwnd, char *buf, int32_t cch)
{
    build_windows();
    win *w = find_win((int32_t)hwnd);
    if (!buf || cch <= 0) return 0;
    return copy_out(buf, cch - 1, w ? w->title : "");
}

EXPORT int32_t GetClassName(intptr_t hwnd, char *buf, int32_t cch)
{
    build_windows();
    win *w = find_win((int32_t)hwnd);
    if (!buf || cch <= 0 || !w) return 0;
    return copy_out(buf, cch - 1, w->cls);
}

/* WM_GETTEXT copies as many bytes as the length WM_GETTEXTLENGTH gave (the program's buffer holds
 * that many and a NUL), WM_COPYDATA types into the command line of the main window. */
EXPORT intptr_t SendMessage(intptr_t hwnd, intptr_t msg, intptr_t wparam, intptr_t lparam)
{
    build_windows();
    win *w = find_win((int32_t)hwnd);
    if (!w) return 0;
    switch ((int32_t)msg) {
    case 0x0E: return (intptr_t)strlen(window_text(w));
    case 0x0D: return lparam ? copy_out((char *)lparam, (int32_t)wparam, window_text(w)) : 0;
    case 0x4A:
        if (w->h != H_MAIN || !lparam) return 0;
        copydata((const COPYDATASTRUCT *)lparam);
        return 1;
    }
    return 0;
}

EXPORT int32_t PostMessage(intptr_t hwnd, int32_t msg, int32_t wparam, int32_t lparam)
{
    (void)msg; (void)wparam; (void)lparam;
    build_windows();
    return find_win((int32_t)hwnd) != NULL;
}

EXPORT int32_t ShowWindow(int32_t hwnd, int32_t cmd) { (void)hwnd; (void)cmd; return 1; }
EXPORT int32_t IsIconic(int32_t hwnd) { (void)hwnd; return 0; }
EXPORT int32_t SetWindowPos(int32_t hwnd, int32_t after, int16_t x, int16_t y, int16_t cx_, int16_t cy_, int32_t flags)
{
    (void)hwnd; (void)after; (void)x; (void)y; (void)cx_; (void)cy_; (void)flags;
    return 1;
}

EXPORT int32_t GetDesktopWindow(void) { return H_DESKTOP; }

/* GW_HWNDFIRST 0, GW_HWNDLAST 1, GW_HWNDNEXT 2, GW_HWNDPREV 3, GW_OWNER 4, GW_CHILD 5 */
EXPORT int32_t GetWindow(int32_t hwnd, int32_t cmd)
{
    build_windows();
    int parent = hwnd == H_DESKTOP ? 0 : (find_win(hwnd) ? find_win(hwnd)->parent : -1);
    if (cmd == 5) {
        for (int i = 0; i < nwins; i++) if (wins[i].parent == hwnd) return wins[i].h;
        return 0;
    }
    if (parent <= 0 || cmd == 4) return 0;
    int sib[MAXDWG + 8], n = 0, me = -1;
    for (int i = 0; i < nwins; i++)
        if (wins[i].parent == parent) { if (wins[i].h == hwnd) me = n; sib[n++] = wins[i].h; }
    switch (cmd) {
    case 0: return sib[0];
    case 1: return sib[n - 1];
    case 2: return me + 1 < n ? sib[me + 1] : 0;
    case 3: return me > 0 ? sib[me - 1] : 0;
    }
    return 0;
}

EXPORT int32_t GetInputState(void) { return 0; }

EXPORT void Sleep(int32_t ms)
{
    if (ms <= 0) sched_yield();
    else usleep((useconds_t)ms * 1000);
}

typedef struct {
    int32_t dwOSVersionInfoSize, dwMajorVersion, dwMinorVersion, dwBuildNumber, dwPlatformId;
    char szCSDVersion[128];
} OSVERSIONINFO;

EXPORT int32_t GetVersionExA(OSVERSIONINFO *v)
{
    if (!v) return 0;
    v->dwMajorVersion = 6;
    v->dwMinorVersion = 1;
    v->dwBuildNumber = 7601;
    v->dwPlatformId = 2;   /* VER_PLATFORM_WIN32_NT */
    memset(v->szCSDVersion, 0, sizeof v->szCSDVersion);
    return 1;
}

EXPORT int32_t GetVersionExW(OSVERSIONINFO *v) { return GetVersionExA(v); }
