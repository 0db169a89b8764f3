/* Stand-in for the Pasofami NSF player, pasofami.exe beside ＮＳＦ一括高速曲毎変換.exe. A native program,
   so that its ProcessName is "pasofami".
   pasofami.exe "<nsf>,NNN[,<folder>\]" renders song NNN (0-based) of the NSF with libgme for
   nsf_prm_max seconds (fading out over the last nsf_prm_fed), and writes it into the folder (by default
   the folder named after the NSF, beside it) as <name>_NNN.WAV, .mp3 (libmp3lame, mp3_out_* settings)
   or .mid (a plain MIDI file of that length), per vol_wav_kbn_sw, all read from pasofami.ini beside
   itself. Then it posts WM_COMMAND 9999 to the window nsf_prm_hDlg and stays alive until it is
   killed. With the NSF alone (play mode) it just stays alive. */
#include <gme/gme.h>
#include <lame/lame.h>
#include <limits.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

int GetPrivateProfileStringA(char *app, char *key, char *def, char *ret, int size, char *file);
int PostMessageA(int hwnd, int msg, int wParam, int lParam);

static char ini_file[PATH_MAX];

static long ini(const char *key, const char *def, int base)
{
    char app[] = "pasofami_win", k[64], d[64], value[64];
    snprintf(k, sizeof k, "%s", key);
    snprintf(d, sizeof d, "%s", def);
    GetPrivateProfileStringA(app, k, d, value, sizeof value, strdup(ini_file));
    return strtol(value, NULL, base);
}

static void put32(FILE *f, unsigned v) { fputc(v, f); fputc(v >> 8, f); fputc(v >> 16, f); fputc(v >> 24, f); }

int main(int argc, char **argv)
{
    static const int rates[] = { 64, 80, 96, 112, 128, 160, 192, 224, 256, 320 };
    static const int bitrates[] = { 32, 40, 48, 56, 64, 80, 96, 112, 128, 160, 192, 224, 256, 320 };
    char param[PATH_MAX * 2] = "", nsf[PATH_MAX], folder[PATH_MAX], out[PATH_MAX * 2];
    for (int i = 1; i < argc; i++) {
        if (i > 1) strcat(param, " ");
        strncat(param, argv[i], PATH_MAX - 1);
    }
    for (char *p = param; *p; p++) if (*p == '\\') *p = '/';
    char *song = NULL;
    for (char *p = param; (p = strchr(p, ',')) != NULL; p++)
        if (strspn(p + 1, "0123456789") == 3 && (p[4] == 0 || p[4] == ',')) song = p;
    if (!song)
        for (;;) pause();                                   /* play mode */
    *song = 0;
    snprintf(nsf, sizeof nsf, "%s", param);
    int track = atoi(song + 1);
    const char *name = strrchr(nsf, '/') ? strrchr(nsf, '/') + 1 : nsf;
    if (song[4] == ',') {
        snprintf(folder, sizeof folder, "%s", song + 5);
    } else {
        snprintf(folder, sizeof folder, "%s", nsf);
        char *dot = strrchr(folder, '.');
        if (dot) *dot = 0;
    }
    size_t n = strlen(folder);
    if (n && folder[n - 1] == '/') folder[n - 1] = 0;
    char base[PATH_MAX];
    snprintf(base, sizeof base, "%s", name);
    if (strrchr(base, '.')) *strrchr(base, '.') = 0;

    ssize_t len = readlink("/proc/self/exe", ini_file, sizeof ini_file - 20);
    ini_file[len > 0 ? len : 0] = 0;
    strcpy(strrchr(ini_file, '/') ? strrchr(ini_file, '/') + 1 : ini_file, "pasofami.ini");
    long seconds = ini("nsf_prm_max", "60", 10), fade = ini("nsf_prm_fed", "10", 10);
    long kind = ini("vol_wav_kbn_sw", "0", 10), hdlg = ini("nsf_prm_hDlg", "0", 16);

    Music_Emu *emu;
    const int rate = 44100;
    long frames = seconds * rate;
    short *pcm = calloc(frames * 2 + 2, sizeof(short));
    if (!gme_open_file(nsf, &emu, rate) && !gme_start_track(emu, track)) {
        gme_set_fade(emu, (int)(seconds > fade ? seconds - fade : 0) * 1000);
        gme_play(emu, (int)frames * 2, pcm);
        gme_delete(emu);
    }

    FILE *f;
    if (kind == 1) {
        snprintf(out, sizeof out, "%s/%s_%03d.mp3", folder, base, track);
        lame_t lame = lame_init();
        lame_set_in_samplerate(lame, rate);
        lame_set_num_channels(lame, 2);
        if (ini("mp3_out_vbr_sw", "0", 10)) {
            lame_set_VBR(lame, vbr_default);
            lame_set_VBR_min_bitrate_kbps(lame, bitrates[ini("mp3_out_min_rate", "8", 10) % 14]);
            lame_set_VBR_max_bitrate_kbps(lame, bitrates[ini("mp3_out_max_rate", "13", 10) % 14]);
            lame_set_VBR_q(lame, (int)ini("mp3_out_quality", "4", 10) % 10);
        } else {
            lame_set_brate(lame, rates[ini("mp3_out_rate", "9", 10) % 10]);
        }
        lame_init_params(lame);
        int size = (int)(1.25 * frames + 7200);
        unsigned char *mp3 = malloc(size);
        int bytes = lame_encode_buffer_interleaved(lame, pcm, (int)frames, mp3, size);
        bytes += lame_encode_flush(lame, mp3 + bytes, size - bytes);
        if ((f = fopen(out, "wb")) != NULL) { fwrite(mp3, 1, bytes, f); fclose(f); }
        lame_close(lame);
    } else if (kind == 2) {
        /* Format 0, 480 ticks a beat at 120 beats a minute: end of track after the play time. */
        snprintf(out, sizeof out, "%s/%s_%03d.mid", folder, base, track);
        unsigned ticks = (unsigned)seconds * 960;
        if ((f = fopen(out, "wb")) != NULL) {
            fwrite("MThd\0\0\0\6\0\0\0\1\1\xE0MTrk", 1, 18, f);
            unsigned char delta[5];
            int d = 0;
            delta[4] = ticks & 0x7F;
            for (unsigned t = ticks >> 7; t; t >>= 7) delta[3 - d++] = 0x80 | (t & 0x7F);
            unsigned length = 7 + d + 1 + 3;
            fputc(0, f); fputc(0, f); fputc(0, f); fputc(length, f);
            fwrite("\0\xFF\x51\3\x07\xA1\x20", 1, 7, f);
            fwrite(delta + 4 - d, 1, d + 1, f);
            fwrite("\xFF\x2F\0", 1, 3, f);
            fclose(f);
        }
    } else {
        snprintf(out, sizeof out, "%s/%s_%03d.WAV", folder, base, track);
        if ((f = fopen(out, "wb")) != NULL) {
            unsigned data = (unsigned)frames * 4;
            fwrite("RIFF", 1, 4, f); put32(f, 36 + data); fwrite("WAVEfmt ", 1, 8, f);
            put32(f, 16); put32(f, 0x20001); put32(f, rate); put32(f, rate * 4); put32(f, 0x100004);
            fwrite("data", 1, 4, f); put32(f, data);
            fwrite(pcm, 4, frames, f);
            fclose(f);
        }
    }
    PostMessageA((int)hdlg, 273, 9999, 0);
    for (;;) pause();
}
