/* Stand-in for gogo_VB.dll, the MP3 encoder that 005 calls (MPGE_*VB), over libmp3lame: the input
   WAV (16-bit PCM) and output MP3 are set by MC_INPUTFILE / MC_OUTPUTFILE, then each
   MPGE_processFrameVB encodes one frame of 1152 samples until ME_EMPTYSTREAM. The VB Declares pass
   strings as in/out buffers (see kernel32.c), and the string and integer forms of
   MPGE_setConfigureVB / MPGE_getConfigureVB share one entry point: modes 1 and 2 carry strings. */
#include <lame/lame.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

char *take_path(char *s);

enum { ME_NOERR = 0, ME_EMPTYSTREAM = 1, ME_PARAMERROR = 11, ME_INFILE_NOFOUND = 13, ME_OUTFILE_NOFOUND = 14, ME_WAVETYPE_ERR = 17 };
enum { MC_INPUTFILE = 1, MC_OUTPUTFILE = 2, MC_ENCODEMODE = 3, MC_BITRATE = 4, MC_OUTFREQ = 6, MG_COUNT_FRAME = 15, MC_VBR = 18, MC_VBRBITRATE = 30 };

static struct {
    char *in, *out;
    int rate, bitrate, mode, vbr, vbr_min, vbr_max, channels, frames;
    FILE *wav, *mp3;
    lame_t lame;
    long remaining;                 /* PCM bytes left */
} g;

int MPGE_initializeWorkVB(void)
{
    free(g.in); free(g.out);
    memset(&g, 0, sizeof g);
    g.mode = -1;
    return ME_NOERR;
}

int MPGE_getVersionVB(int64_t *vercode, char *verstring)
{
    *vercode = 0x300;
    const char *v = get_lame_short_version();
    size_t n = strlen(verstring);
    if (strlen(v) < n) memcpy(verstring, v, strlen(v));
    return ME_NOERR;
}

int MPGE_setConfigureVB(int mode, int p1, intptr_t p2)
{
    switch (mode) {
    case MC_INPUTFILE: free(g.in); g.in = take_path((char *)p2); break;
    case MC_OUTPUTFILE: free(g.out); g.out = take_path((char *)p2); break;
    case MC_OUTFREQ: g.rate = p1; break;
    case MC_ENCODEMODE: g.mode = p1; break;
    case MC_BITRATE: g.bitrate = p1; break;
    case MC_VBR: g.vbr = 1; break;
    case MC_VBRBITRATE: g.vbr_min = p1; g.vbr_max = (int)p2; break;
    }
    return ME_NOERR;
}

int MPGE_getConfigureVB(int mode, intptr_t param)
{
    if (mode == MG_COUNT_FRAME) *(int *)param = g.frames;
    return ME_NOERR;
}

/* Opens the WAV (RIFF, PCM 16-bit) and the MP3, and sets up lame. */
int MPGE_detectConfigureVB(void)
{
    unsigned char h[8];
    int in_rate = 0, bits = 0;
    if (!g.in || !(g.wav = fopen(g.in, "rb"))) return ME_INFILE_NOFOUND;
    if (fread(h, 1, 12, g.wav) != 12 || memcmp(h, "RIFF", 4)) return ME_WAVETYPE_ERR;
    while (fread(h, 1, 8, g.wav) == 8) {
        long size = h[4] | h[5] << 8 | h[6] << 16 | (long)h[7] << 24;
        if (!memcmp(h, "fmt ", 4)) {
            unsigned char f[16];
            if (fread(f, 1, 16, g.wav) != 16) return ME_WAVETYPE_ERR;
            g.channels = f[2];
            in_rate = f[4] | f[5] << 8 | f[6] << 16;
            bits = f[14];
            fseek(g.wav, size - 16, SEEK_CUR);
        } else if (!memcmp(h, "data", 4)) {
            g.remaining = size;
            break;
        } else {
            fseek(g.wav, size, SEEK_CUR);
        }
    }
    if (bits != 16 || g.channels < 1 || g.channels > 2 || !g.remaining) return ME_WAVETYPE_ERR;
    if (!g.out || !(g.mp3 = fopen(g.out, "wb"))) return ME_OUTFILE_NOFOUND;
    g.lame = lame_init();
    lame_set_in_samplerate(g.lame, in_rate);
    lame_set_num_channels(g.lame, g.channels);
    if (g.rate) lame_set_out_samplerate(g.lame, g.rate);
    if (g.mode >= 0 && g.mode <= 3) lame_set_mode(g.lame, (MPEG_mode)g.mode);
    if (g.bitrate) lame_set_brate(g.lame, g.bitrate);
    if (g.vbr) {
        lame_set_VBR(g.lame, vbr_default);
        if (g.vbr_min) lame_set_VBR_min_bitrate_kbps(g.lame, g.vbr_min);
        if (g.vbr_max) lame_set_VBR_max_bitrate_kbps(g.lame, g.vbr_max);
    }
    if (lame_init_params(g.lame) < 0) return ME_PARAMERROR;
    g.frames = (int)(g.remaining / (2 * g.channels) / 1152 + 1);
    return ME_NOERR;
}

int MPGE_processFrameVB(void)
{
    short pcm[1152 * 2];
    unsigned char mp3[8192];
    long want = 1152L * 2 * g.channels;
    if (want > g.remaining) want = g.remaining;
    size_t got = want > 0 ? fread(pcm, 1, want, g.wav) : 0;
    g.remaining -= got;
    int samples = (int)(got / (2 * g.channels)), bytes;
    if (!samples) {
        bytes = lame_encode_flush(g.lame, mp3, sizeof mp3);
        fwrite(mp3, 1, bytes, g.mp3);
        return ME_EMPTYSTREAM;
    }
    bytes = g.channels == 2 ? lame_encode_buffer_interleaved(g.lame, pcm, samples, mp3, sizeof mp3)
                            : lame_encode_buffer(g.lame, pcm, pcm, samples, mp3, sizeof mp3);
    fwrite(mp3, 1, bytes, g.mp3);
    return ME_NOERR;
}

int MPGE_closeCoderVB(void)
{
    if (g.wav) fclose(g.wav);
    if (g.mp3) fclose(g.mp3);
    g.wav = g.mp3 = NULL;
    return ME_NOERR;
}

int MPGE_endCoderVB(void)
{
    if (g.lame) lame_close(g.lame);
    g.lame = NULL;
    return ME_NOERR;
}

int MPGE_getUnitStatesVB(int *unit)
{
    *unit = 0;
    return ME_NOERR;
}
