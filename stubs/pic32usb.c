/* Stand-in for the PIC32 USB I/O board's DLL (pic32usb.dll) and the SF memory cassette on it.
   The board takes the byte code that 008's bus calls send (see its Module1): 0x31/0x32/0x34
   address low/middle/high, 0x33 control port, 0x35 data direction, 0x87 latch, 0x30 a data byte
   written at the address, 0x40 one byte read there, 0x60 a block read (length in the next 3 bytes,
   then 4 more bytes). Reads come back through DLL_USB_READ.
   The cassette: mapper registers $2400-$2407 ($2400 reads 7D; writing 80+n there selects game n,
   whose setting, read back at $2401 and $2404-$2407, comes from chip 1's hidden sector), two 2 MB flash chips at $C00000 and $E00000
   with the unlock cycle (AA at +AAAA, 55 at +5554, command at +AAAA: 90 ID, 70 status, F0 reset,
   80 10 chip erase, A0 program 128 bytes, 99 write 128 bytes of the hidden sector; a plain 75
   reads the hidden sector at +FF00), and 32 KB of save RAM at $700000 (LoROM) and $306000-
   (HiROM banks), from the selected game's save block on. All is kept in files in $SFMEMORY_DIR
   (default: sfmemory beside this library); a folder that can't be made means no board, and with
   $SFMEMORY_WORN set the chips no longer erase. With $SFMEMORY_TURBO set, a スーファミターボ adapter
   sits on the board instead: its banks $00-$7F ($8000-$FFFF each; the adapter at $00, side A at
   $20, side B at $40, their save RAM at $60 and $70) are kept in turbo.bin. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>

#define CHIP 0x200000
#define SRAM 0x8000

static struct {
    unsigned char mem[CHIP], hidden[256];
    int mode, step, erase, program, hidden_write;
} chip[2];
enum { READ, ID, STATUS, HIDDEN };
static unsigned char sram[SRAM], regs[8], state[8], queue[0x40000];
static int addr, next_read, queued, taken, sram_base;
static char folder[4096];
static unsigned char turbo[0x400000];
static int is_turbo;

static void file(const char *name, void *data, size_t size, int save)
{
    char path[4200];
    snprintf(path, sizeof path, "%s/%s", folder, name);
    FILE *f = fopen(path, save ? "wb" : "rb");
    if (!f) return;
    if (save) fwrite(data, 1, size, f); else if (fread(data, 1, size, f) != size) {}
    fclose(f);
}

static void files(int save)
{
    file("chip_c00000.bin", chip[0].mem, CHIP, save);
    file("chip_e00000.bin", chip[1].mem, CHIP, save);
    file("hidden_c00000.bin", chip[0].hidden, 256, save);
    file("hidden_e00000.bin", chip[1].hidden, 256, save);
    file("sram.bin", sram, SRAM, save);
    if (is_turbo) file("turbo.bin", turbo, sizeof turbo, save);
}

static int sram_offset(int a)
{
    int bank = a >> 16, low = a & 0xFFFF;
    if (bank >= 0x70 && bank <= 0x7F) return (sram_base + (bank - 0x70) * 0x8000 + (low & 0x7FFF)) % SRAM;
    if (bank >= 0x30 && bank <= 0x3F && low >= 0x6000 && low < 0x8000) return (sram_base + (bank - 0x30) * 0x2000 + low - 0x6000) % SRAM;
    return -1;
}

static void command(int c, int d)
{
    switch (d) {
    case 0x90: chip[c].mode = ID; break;
    case 0x70: chip[c].mode = STATUS; break;
    case 0xF0: chip[c].mode = READ; break;
    case 0x80: chip[c].erase = 1; return;
    case 0x10: if (chip[c].erase && !getenv("SFMEMORY_WORN")) memset(chip[c].mem, 0xFF, CHIP); break;
    case 0xA0: chip[c].program = 128; break;
    case 0x99: chip[c].hidden_write = 128; break;
    }
    chip[c].erase = 0;
}

static void bus_write(int a, int d)
{
    if (is_turbo && a >= 0x608000 && a < 0x800000 && (a & 0x8000)) { turbo[(a >> 16) * 0x8000 + (a & 0x7FFF)] = d; return; }
    if (a >= 0x2400 && a <= 0x2407) {
        regs[a - 0x2400] = d;
        if (a == 0x2400 && d >= 0x80) {                      /* select game n */
            int n = d & 7;
            state[1] = n << 4;
            state[4] = chip[0].hidden[n * 8];
            state[5] = chip[0].hidden[n * 8 + 2];
            state[6] = chip[0].hidden[n * 8 + 4];
            state[7] = chip[0].hidden[n * 8 + 6];
            sram_base = (state[7] & 0x0F) * 0x800;
        }
        return;
    }
    if (a >= 0xC00000) {
        int c = a >= 0xE00000, off = a & (CHIP - 1);
        if (chip[c].program > 0) { chip[c].mem[off] &= d; chip[c].program--; return; }
        if (chip[c].hidden_write > 0 && (off & 0xFFFF) >= 0xFF00) { chip[c].hidden[(off & 0xFFFF) - 0xFF00] = d; chip[c].hidden_write--; return; }
        if ((off & 0xFFFF) == 0xAAAA && d == 0xAA && chip[c].step != 2) { chip[c].step = 1; return; }
        if (chip[c].step == 1 && (off & 0xFFFF) == 0x5554 && d == 0x55) { chip[c].step = 2; return; }
        if (chip[c].step == 2 && (off & 0xFFFF) == 0xAAAA) { chip[c].step = 0; command(c, d); return; }
        chip[c].step = 0;
        if (d == 0x75) chip[c].mode = HIDDEN;
        return;
    }
    int s = sram_offset(a);
    if (s >= 0) sram[s] = d;
}

static int bus_read(int a)
{
    if (is_turbo && a < 0x800000 && (a & 0x8000)) return turbo[(a >> 16) * 0x8000 + (a & 0x7FFF)];
    if (a == 0x2400) return 0x7D;
    if (a == 0x2401) return state[1] | (regs[1] & 0x0F);          /* the selected game in the high nibble */
    if (a > 0x2401 && a <= 0x2407) return a >= 0x2404 ? state[a - 0x2400] : regs[a - 0x2400];
    if (a >= 0xC00000) {
        int c = a >= 0xE00000, off = a & (CHIP - 1);
        switch (chip[c].mode) {
        case ID: return (off & 0xFF) == 0 ? 0xC2 : (off & 0xFF) == 2 ? 0xF3 : 0;
        case STATUS: return 0x80;
        case HIDDEN: if ((off & 0xFFFF) >= 0xFF00) return chip[c].hidden[(off & 0xFFFF) - 0xFF00];
        }
        return chip[c].mem[off];
    }
    int s = sram_offset(a);
    return s >= 0 ? sram[s] : 0xFF;
}

static void queue_read(int a, int n)
{
    if (taken == queued) queued = taken = 0;
    for (int i = 0; i < n && queued < (int)sizeof queue; i++) queue[queued++] = bus_read(a + i);
    next_read = a + n;
}

int DLL_USB_INIT(int *handle, unsigned char *firmware, unsigned char *mode)
{
    Dl_info info;
    (void)firmware; (void)mode;
    if (getenv("SFMEMORY_DIR")) snprintf(folder, sizeof folder, "%s", getenv("SFMEMORY_DIR"));
    else if (dladdr((void *)DLL_USB_INIT, &info)) {
        snprintf(folder, sizeof folder, "%s", info.dli_fname);
        strcpy(strrchr(folder, '/') ? strrchr(folder, '/') + 1 : folder, "sfmemory");
    }
    mkdir(folder, 0755);
    struct stat st;
    if (stat(folder, &st) || !S_ISDIR(st.st_mode)) return 1;
    memset(chip, 0, sizeof chip);
    memset(chip[0].mem, 0xFF, CHIP); memset(chip[1].mem, 0xFF, CHIP);
    memset(chip[0].hidden, 0xFF, 256); memset(chip[1].hidden, 0xFF, 256);
    memset(sram, 0, SRAM);
    memset(turbo, 0xFF, sizeof turbo);
    is_turbo = getenv("SFMEMORY_TURBO") != NULL;
    files(0);
    queued = taken = sram_base = 0;
    *handle = 1;
    return 0;
}

int DLL_USB_CLOSE(int handle)
{
    if (handle != 1) return 1;
    files(1);
    return 0;
}

int DLL_USB_WRITE(int handle, unsigned char *data, int length)
{
    (void)handle;
    for (int i = 0; i < length; i++) {
        switch (data[i]) {
        case 0x31: addr = (addr & 0xFFFF00) | data[++i]; break;
        case 0x32: addr = (addr & 0xFF00FF) | data[++i] << 8; break;
        case 0x34: addr = (addr & 0x00FFFF) | data[++i] << 16; break;
        case 0x33: case 0x35: i++; break;
        case 0x30: bus_write(addr, data[++i]); break;
        case 0x40: queue_read(addr, 1); break;
        case 0x60: queue_read(addr, (data[i + 1] & 0x3F) | data[i + 2] << 6 | data[i + 3] << 14); i += 7; break;
        }
    }
    return 0;
}

int DLL_USB_READ(int handle, unsigned char *data, int length)
{
    (void)handle;
    for (int i = 0; i < length; i++) {
        if (taken == queued) queue_read(next_read, 1);
        data[i] = queue[taken++];
    }
    return 0;
}
