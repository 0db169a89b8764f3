/* Stand-in for ole32.dll's CoCreateInstance, for DirectShow's filter graph (CLSID_FilterGraph) only:
   a plain native object whose vtables serve the calls the program makes. IGraphBuilder::RenderFile
   opens the file with libavformat; IMediaSeeking::GetDuration gives its length in 100 ns units and
   GetRate 1.0. Other interfaces answer E_NOINTERFACE. Mono's __ComObject finds this library as
   libole32.so on LD_LIBRARY_PATH. */
#include <libavformat/avformat.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

typedef struct { uint32_t d1; uint16_t d2, d3; uint8_t d4[8]; } GUID;
typedef int (*method)();

static const GUID CLSID_FilterGraph = { 0xe436ebb3, 0x524f, 0x11ce, { 0x9f, 0x53, 0x00, 0x20, 0xaf, 0x0b, 0xa7, 0x70 } };
static const GUID IID_IUnknown = { 0, 0, 0, { 0xc0, 0, 0, 0, 0, 0, 0, 0x46 } };
static const GUID IID_IFilterGraph = { 0x56a8689f, 0x0ad4, 0x11ce, { 0xb0, 0x3a, 0x00, 0x20, 0xaf, 0x0b, 0xa7, 0x70 } };
static const GUID IID_IGraphBuilder = { 0x56a868a9, 0x0ad4, 0x11ce, { 0xb0, 0x3a, 0x00, 0x20, 0xaf, 0x0b, 0xa7, 0x70 } };
static const GUID IID_IMediaSeeking = { 0x36b73880, 0xc2c8, 0x11cf, { 0x8b, 0x46, 0x00, 0x80, 0x5f, 0x6c, 0xef, 0x60 } };

#define S_OK 0
#define E_NOTIMPL ((int)0x80004001)
#define E_NOINTERFACE ((int)0x80004002)
#define E_FAIL ((int)0x80004005)
#define REGDB_E_CLASSNOTREG ((int)0x80040154)

typedef struct {
    method *graph;          /* IUnknown, IFilterGraph, IGraphBuilder */
    method *seeking;        /* IMediaSeeking */
    int refs;
    int64_t duration;       /* 100 ns units */
} Graph;

#define FROM(p, field) ((Graph *)((char *)(p) - offsetof(Graph, field)))

static int not_implemented() { return E_NOTIMPL; }

static int query(Graph *g, const GUID *iid, void **out)
{
    if (!memcmp(iid, &IID_IUnknown, 16) || !memcmp(iid, &IID_IFilterGraph, 16) || !memcmp(iid, &IID_IGraphBuilder, 16))
        *out = &g->graph;
    else if (!memcmp(iid, &IID_IMediaSeeking, 16))
        *out = &g->seeking;
    else {
        *out = NULL;
        return E_NOINTERFACE;
    }
    g->refs++;
    return S_OK;
}

/* The object is never freed: Mono's runtime callable wrapper may release a cached interface again
   after ReleaseComObject, and a few bytes a file are cheaper than a use after free. */
static int release(Graph *g)
{
    return g->refs > 0 ? --g->refs : 0;
}

static int graph_query(void *p, const GUID *iid, void **out) { return query(FROM(p, graph), iid, out); }
static int graph_addref(void *p) { return ++FROM(p, graph)->refs; }
static int graph_release(void *p) { return release(FROM(p, graph)); }
static int seeking_query(void *p, const GUID *iid, void **out) { return query(FROM(p, seeking), iid, out); }
static int seeking_addref(void *p) { return ++FROM(p, seeking)->refs; }
static int seeking_release(void *p) { return release(FROM(p, seeking)); }

static int render_file(void *p, const uint16_t *file, const uint16_t *playlist)
{
    Graph *g = FROM(p, graph);
    char path[4096];
    size_t n = 0;
    (void)playlist;
    for (; file && *file && n < sizeof path - 4; file++) {             /* UTF-16 to UTF-8 */
        unsigned c = *file;
        if (c >= 0xD800 && c < 0xDC00 && file[1]) { c = 0x10000 + ((c - 0xD800) << 10) + (file[1] - 0xDC00); file++; }
        if (c == '\\') c = '/';
        if (c < 0x80) path[n++] = c;
        else if (c < 0x800) { path[n++] = 0xC0 | c >> 6; path[n++] = 0x80 | (c & 0x3F); }
        else if (c < 0x10000) { path[n++] = 0xE0 | c >> 12; path[n++] = 0x80 | ((c >> 6) & 0x3F); path[n++] = 0x80 | (c & 0x3F); }
        else { path[n++] = 0xF0 | c >> 18; path[n++] = 0x80 | ((c >> 12) & 0x3F); path[n++] = 0x80 | ((c >> 6) & 0x3F); path[n++] = 0x80 | (c & 0x3F); }
    }
    path[n] = 0;
    AVFormatContext *ctx = NULL;
    g->duration = 0;
    if (avformat_open_input(&ctx, path, NULL, NULL) < 0) return E_FAIL;
    int ok = avformat_find_stream_info(ctx, NULL) >= 0 && ctx->duration > 0;
    if (ok) g->duration = av_rescale(ctx->duration, 10000000, AV_TIME_BASE);
    avformat_close_input(&ctx);
    return ok ? S_OK : E_FAIL;
}

static int get_duration(void *p, int64_t *duration) { *duration = FROM(p, seeking)->duration; return S_OK; }
static int get_rate(void *p, double *rate) { (void)p; *rate = 1.0; return S_OK; }

static method graph_vtable[] = {
    (method)graph_query, (method)graph_addref, (method)graph_release,
    not_implemented, not_implemented, not_implemented, not_implemented,       /* IFilterGraph */
    not_implemented, not_implemented, not_implemented, not_implemented,
    not_implemented, not_implemented, (method)render_file,                     /* Connect, Render, RenderFile */
    not_implemented, not_implemented, not_implemented, not_implemented,
};

static method seeking_vtable[] = {
    (method)seeking_query, (method)seeking_addref, (method)seeking_release,
    not_implemented, not_implemented, not_implemented, not_implemented,
    not_implemented, not_implemented, not_implemented, (method)get_duration,  /* GetDuration */
    not_implemented, not_implemented, not_implemented, not_implemented,
    not_implemented, not_implemented, not_implemented, (method)get_rate,      /* GetRate */
    not_implemented,
};

int CoCreateInstance(const GUID *clsid, void *outer, int context, const GUID *iid, void **out)
{
    (void)outer; (void)context;
    *out = NULL;
    if (memcmp(clsid, &CLSID_FilterGraph, 16)) return REGDB_E_CLASSNOTREG;
    Graph *g = calloc(1, sizeof *g);
    g->graph = graph_vtable;
    g->seeking = seeking_vtable;
    int hr = query(g, iid, out);
    if (hr != S_OK) free(g);
    return hr;
}

int CoInitialize(void *reserved) { (void)reserved; return S_OK; }
int CoInitializeEx(void *reserved, int model) { (void)reserved; (void)model; return S_OK; }
void CoUninitialize(void) {}
