/* Stand-in for USB_IO_for_VB6.dll, the board's USB driver: a simulated FPGA board (register file, IN queue, ADC captures). */

/*
 * Written from the program's VB callers (USBmod.vb Declares). The board keeps 256 byte
 * registers and a queue of IN values; every answer is computed from what was sent to it.
 * Only device 0 exists; any other device number fails as "could not open device" (-2).
 *
 * Strings: the four String Declares marshal as BSTR (UTF-16 with a byte-length prefix) so
 * that NUL bytes survive. The program builds and reads them with Chr/Asc, which go through
 * the ANSI code page, Windows-1252 under Mono here, so bytes 0x80-0x9F travel as other
 * characters and are mapped back here.
 */
#include <math.h>
#include <stdint.h>
#include <string.h>

enum {
    NREG = 256,
    QCAP = 1 << 16,         /* IN queue depth, in values */
    FW_VERSION = 0x0105,    /* shown in the main window title */
    R_NOOP = 0x00,          /* "0000" words pad every command string */
    R_FMT_CH = 0x09,        /* high nibble: format index (0 = 16 bit, 1 = 20 bit); low: channel-count index */
    R_IGNORE = 0x0C,        /* DVALIDs skipped before a capture */
    R_NDV_LO = 0x0D,        /* DVALIDs to capture, low/mid/high byte, as SendCommandToUSB names them */
    R_NDV_MID = 0x0E,
    R_NDV_HI = 0x0F,
    R_START = 0x10,         /* non-zero starts a capture; reads 3 once it is complete */
    R_SER_CLK = 0x11,       /* serial configuration write: a 01->00 pulse shifts in bit 0 of 12 */
    R_SER_DATA = 0x12,
    R_RESETN = 0x15,        /* converter reset, active low */
    R_HWTRIG = 0x16,        /* 1: a capture waits for the external trigger, which this bench never gives */
    R_SER_READ = 0x1A,      /* 01: serial read-back from position 0; any write ends a write sequence */
    R_SER_STEP = 0x1B,      /* a 01->00 pulse steps the read-back; bit 1 of its value in a dump is the output */
    R_CFG_HI = 0x1C,        /* converter configuration word, high/low byte */
    R_CFG_LO = 0x1D,
    R_BUFCTL = 0x1E,        /* 00 empties the IN queue; 01 latches 1C:1D into the converter */
    R_NONCONT = 0x55,       /* 1 = non-continuous CONV mode */
    R_CONVCFG = 0x57,       /* CONV line setting; written while 1E = 01 it reads the configuration back */
    R_FW_HI = 0x5E,         /* registers 94/95: firmware version, read-only */
    R_FW_LO = 0x5F,
    R_DUMP = 0xD0,          /* 01 queues every register as an "address, value" pair */
    R_SUMS = 0xDA,          /* 01 queues the per-channel sums of the last capture */
    R_SUM_LAST_HI = 0xDB,   /* last sum-table index, 2N - 1 for N channels per side */
    R_SUM_LAST_LO = 0xDC,
    R_SUM_SIDE = 0xDD       /* 1 = A side, 0 = B side */
};

static const uint8_t DIE_ID[2] = { 0x1, 0x2 };  /* the nibble after each die's read-back */

typedef struct {
    int nch;            /* channels per side */
    int bits;           /* sample width, 16 or 20 */
    int first_b;        /* 1 when the first DVALID read is a B-side integration */
    long long nwords;   /* one 24-bit word per channel per DVALID */
    uint32_t seed;      /* noise seed of this capture */
} Capture;

static uint8_t reg[NREG] = { [R_FW_HI] = FW_VERSION >> 8, [R_FW_LO] = FW_VERSION & 0xFF };
static uint16_t ddc_cfg;            /* configuration word the converter holds */
static int32_t fifo[QCAP];          /* explicit IN values: dumps, read-backs, sums */
static int fifo_head, fifo_len;
static Capture stream;              /* capture still being sent, after the explicit values */
static long long stream_next;       /* next value of it, 4 per word */
static Capture last;                /* last capture started, for the sums */
static uint8_t ser_bits[64];        /* bits of the last serial write, in the order written */
static int ser_n, ser_new = 1, ser_pos;

static uint32_t mix(uint32_t x)
{
    x ^= x >> 16; x *= 0x7feb352dU; x ^= x >> 15; x *= 0x846ca68bU; x ^= x >> 16;
    return x;
}

/* ---- captures ---- */

/* A capture as the registers set it up. Channel count and format decode as the program's
 * combos list them (index n is 2^n channels for n <= 10, index 11 is "0"). DVALIDs alternate
 * A and B integrations, so an odd skip count starts the capture on side B. */
static Capture cap_from_regs(void)
{
    static uint32_t next_seed = 0x2545F491U;
    Capture c;
    int idx = reg[R_FMT_CH] & 15;

    c.nch = idx <= 10 ? 1 << idx : 0;
    c.bits = reg[R_FMT_CH] >> 4 ? 20 : 16;
    c.first_b = reg[R_IGNORE] & 1;
    c.nwords = (long long)c.nch * (reg[R_NDV_LO] | reg[R_NDV_MID] << 8 | reg[R_NDV_HI] << 16);
    c.seed = next_seed = mix(next_seed + 0x9E3779B9U);
    return c;
}

/* Word w of a capture. Each DVALID sends its N channels highest-numbered first, the order in
 * which TakeData and TakeDataFast name their sets. The level differs by channel and side and
 * stays inside the format's full scale with the noise (+-fs/8192, seeded, triangular). */
static int32_t cap_word(const Capture *c, long long w, int *side_b)
{
    long long p = w % (2LL * c->nch);
    int ch = c->nch - (int)(p % c->nch);
    int b = (int)(p / c->nch) ^ c->first_b;
    int32_t fs = 1 << c->bits;
    int32_t level = fs / 8 + (int32_t)((int64_t)(fs / 2) * ((ch - 1) % 1024) / 1024) + (b ? fs / 256 : 0);
    uint32_t h = mix(c->seed ^ mix((uint32_t)w ^ (uint32_t)(w >> 32)));
    int32_t noise = (int32_t)(((int64_t)(h & 0xFFFF) + (h >> 16) - 0xFFFF) * (fs >> 13) / 0xFFFF);

    *side_b = b;
    return level + noise;
}

/* Word index of sample k of a channel-side: channel ch sits at place N - ch of its DVALID. */
static long long cap_index(const Capture *c, int ch, int b, long long k)
{
    return (2 * k + (b ^ c->first_b)) * c->nch + (c->nch - ch);
}

/* ---- IN queue ---- */

static void fifo_put(int32_t v)
{
    if (fifo_len < QCAP) fifo[(fifo_head + fifo_len++) % QCAP] = v;
}

static void fifo_clear(void)
{
    fifo_head = fifo_len = 0;
    stream.nwords = stream_next = 0;
}

/* Capture words go out as 4 values: flag (128 on side A, 0 on side B), bits 23-16, 15-8, 7-0. */
static int fifo_get(int32_t *v)
{
    if (fifo_len) {
        *v = fifo[fifo_head];
        fifo_head = (fifo_head + 1) % QCAP;
        fifo_len--;
        return 1;
    }
    if (stream_next < 4 * stream.nwords) {
        int b, k = (int)(stream_next % 4);
        int32_t s = cap_word(&stream, stream_next++ / 4, &b);
        *v = k ? (s >> (8 * (3 - k))) & 0xFF : (b ? 0 : 128);
        return 1;
    }
    return 0;
}

/* Configuration read-back for WriteVerfCFGFast: one 512-value packet of 128 words, which the
 * caller reads as a bit stream of 5 nibbles per word (flag value skipped). Each die sends its
 * channel slots, then its field: the 16-bit configuration word and a die-ID nibble. Die T's
 * field follows 16 slots, die B's 48; a slot is as wide as the converter's output, which
 * configuration bit 8 sets (1 = 20 bit, 0 = 16 bit). So the fields sit at nibbles 80 and 240,
 * or 64 and 192, where the caller looks for its 20-bit and 16-bit formats. Slots read 0. */
static void put_cfg_readback(void)
{
    int width = ddc_cfg >> 8 & 1 ? 20 : 16;
    uint8_t nib[128 * 5] = { 0 };

    for (int die = 0; die < 2; die++)
        for (int i = 0; i < 5; i++)
            nib[(die ? 48 : 16) * width / 4 + i] = ((uint32_t)ddc_cfg << 4 | DIE_ID[die]) >> (16 - 4 * i) & 15;
    for (int w = 0; w < 128; w++) {
        const uint8_t *n = nib + 5 * w;
        fifo_put(w < 64 ? 128 : 0);
        fifo_put(n[0]);
        fifo_put(n[1] << 4 | n[2]);
        fifo_put(n[3] << 4 | n[4]);
    }
}

/* Sums for TakeAVGData, which divides each by nDVALID/2: entry k is channel N - k of the side
 * DD selects (the order of the sets it fills), sent as bits 15-8, 7-0, 31-24, 23-16. */
static void put_sums(void)
{
    int n = ((reg[R_SUM_LAST_HI] << 8 | reg[R_SUM_LAST_LO]) + 1) / 2;
    int b = !reg[R_SUM_SIDE];

    for (int k = 0; k < n; k++) {
        uint32_t sum = 0;
        int ch = last.nch - k, side;
        long long w;
        for (long long i = 0; ch > 0 && (w = cap_index(&last, ch, b, i)) < last.nwords; i++)
            sum += (uint32_t)cap_word(&last, w, &side);
        fifo_put(sum >> 8 & 0xFF);
        fifo_put(sum & 0xFF);
        fifo_put(sum >> 24);
        fifo_put(sum >> 16 & 0xFF);
    }
}

/* ---- serial configuration path (WriteVerfCFG_Click) ---- */

/* Both dies take the same bits; the read-back chain gives the top die's bits from position 0
 * and the bottom die's from position 320 (300 on the TM chain, more than 12 bits written);
 * every other position reads 0. */
static int ser_out(void)
{
    int p = ser_pos, bottom = ser_n > 12 ? 300 : 320;

    if (p >= bottom) p -= bottom;
    return p < ser_n ? ser_bits[p] : 0;
}

/* ---- registers ---- */

static void reg_write(int a, int v)
{
    int old;

    a &= 0xFF;
    v &= 0xFF;
    if (a == R_NOOP || a == R_FW_HI || a == R_FW_LO) return;
    old = reg[a];
    reg[a] = (uint8_t)v;
    switch (a) {
    case R_SER_CLK:
        if (old == 1 && v == 0) {
            if (ser_new) ser_n = ser_new = 0;
            if (ser_n < 64) ser_bits[ser_n++] = reg[R_SER_DATA] & 1;
        }
        break;
    case R_SER_READ:
        ser_new = 1;
        ser_pos = 0;
        break;
    case R_SER_STEP:
        if (old == 1 && v == 0 && reg[R_SER_READ] == 1) ser_pos++;
        break;
    case R_START:   /* the capture is complete at once; TakeAVGData polls for the 3 */
        if (v && !reg[R_HWTRIG]) {
            stream = last = cap_from_regs();
            stream_next = 0;
            reg[a] = 3;
        }
        break;
    case R_RESETN:
        if (!v) ddc_cfg = 0;
        break;
    case R_BUFCTL:
        if (v == 0) fifo_clear();
        if (v == 1) ddc_cfg = (uint16_t)(reg[R_CFG_HI] << 8 | reg[R_CFG_LO]);
        break;
    case R_CONVCFG:
        if (reg[R_BUFCTL] == 1) put_cfg_readback();
        break;
    case R_DUMP:    /* read by WriteRegs (register read-back) and TakeAVGData (register 16) */
        if (v == 1)
            for (int i = 0; i < NREG; i++) {
                fifo_put(i);
                fifo_put(i == R_SER_STEP ? (reg[i] & ~2) | ser_out() << 1 : reg[i]);
            }
        break;
    case R_SUMS:
        if (v == 1) put_sums();
        break;
    }
}

static int dev_ok(const int16_t *dev)
{
    return dev && *dev == 0;
}

/* ---- BSTR strings (see the top of the file) ---- */

static const uint16_t CP1252_80[32] = {
    0x20AC, 0x0081, 0x201A, 0x0192, 0x201E, 0x2026, 0x2020, 0x2021,
    0x02C6, 0x2030, 0x0160, 0x2039, 0x0152, 0x008D, 0x017D, 0x008F,
    0x0090, 0x2018, 0x2019, 0x201C, 0x201D, 0x2022, 0x2013, 0x2014,
    0x02DC, 0x2122, 0x0161, 0x203A, 0x0153, 0x009D, 0x017E, 0x0178
};

static uint16_t ansi_char(int byte)
{
    return byte >= 0x80 && byte < 0xA0 ? CP1252_80[byte - 0x80] : (uint16_t)byte;
}

static int ansi_byte(uint16_t c)
{
    if (c < 0x80 || (c >= 0xA0 && c <= 0xFF)) return c;
    for (int i = 0; i < 32; i++)
        if (CP1252_80[i] == c) return 0x80 + i;
    return '?';
}

static int32_t bstr_len(uint16_t *const *s)
{
    uint32_t bytes;
    if (!s || !*s) return 0;
    memcpy(&bytes, (const char *)*s - 4, 4);
    return (int32_t)(bytes / 2);
}

/* ---- exports: USB descriptors (USBIO form, Scan for Motherboards) ---- */

/* One device. Every argument is the first element of a caller array; entry 0 only is written.
 * Returns the device count. The IDs are test IDs, not the board's. */
int16_t ReadDeviceDescriptors(int16_t *found, int16_t *bLength, int16_t *bDescriptorType,
                              int32_t *bcdUSB, int16_t *bDeviceClass, int16_t *bDeviceSubClass,
                              int16_t *bDeviceProtocol, int16_t *bMaxPacketSize0, int32_t *idVendor,
                              int32_t *idProduct, int32_t *bcdDevice, int16_t *iManufacturer,
                              int16_t *iProduct, int16_t *iSerialNumber, int16_t *bNumConfigurations)
{
    *found = 1;
    *bLength = 18;
    *bDescriptorType = 1;
    *bcdUSB = 0x0200;
    *bDeviceClass = 0xFF;
    *bDeviceSubClass = 0;
    *bDeviceProtocol = 0;
    *bMaxPacketSize0 = 64;
    *idVendor = 0x1209;
    *idProduct = 0x0001;
    *bcdDevice = FW_VERSION;
    *iManufacturer = 1;
    *iProduct = 2;
    *iSerialNumber = 0;
    *bNumConfigurations = 1;
    return 1;
}

/* One interface; its endpoint count sizes the caller's endpoint arrays (count + 3 slots). */
int16_t ReadInterfaceDescriptors(int16_t *dev, int16_t *bLength, int16_t *bDescriptorType,
                                 int16_t *bInterfaceNumber, int16_t *bAlternateSetting,
                                 uint8_t *bNumEndpoints, int16_t *bInterfaceClass,
                                 int16_t *bInterfaceSubClass, int16_t *bInterfaceProtocol,
                                 int16_t *iInterface)
{
    if (!dev_ok(dev)) return -2;
    *bLength = 9;
    *bDescriptorType = 4;
    *bInterfaceNumber = 0;
    *bAlternateSetting = 0;
    *bNumEndpoints = 3;
    *bInterfaceClass = 0xFF;
    *bInterfaceSubClass = 0;
    *bInterfaceProtocol = 0;
    *iInterface = 0;
    return 0;
}

/* Bulk OUT 2 (commands), bulk IN 6 (data), interrupt OUT 3 (data requests). */
int16_t ReadEndPointDescriptors(int16_t *dev, int16_t *bLength, int16_t *bDescriptorType,
                                int32_t *bEndpointAddress, int32_t *bmAttributes,
                                int16_t *wMaxPacketSize, int16_t *bInterval)
{
    static const int16_t ep[3][4] = { { 0x02, 2, 512, 0 }, { 0x86, 2, 512, 0 }, { 0x03, 3, 64, 1 } };

    if (!dev_ok(dev)) return -2;
    for (int i = 0; i < 3; i++) {
        bLength[i] = 7;
        bDescriptorType[i] = 5;
        bEndpointAddress[i] = ep[i][0];
        bmAttributes[i] = ep[i][1];
        wMaxPacketSize[i] = ep[i][2];
        bInterval[i] = ep[i][3];
    }
    return 0;
}

/* ---- exports: transfers ---- */

/* One command word from SendCommandToUSB: register n0n1 gets n2n3. Non-zero fails every caller. */
int16_t XferINTDataOut(int16_t *dev, int16_t *n0, int16_t *n1, int16_t *n2, int16_t *n3)
{
    if (!dev_ok(dev)) return -2;
    reg_write((*n0 & 15) << 4 | (*n1 & 15), (*n2 & 15) << 4 | (*n3 & 15));
    return 0;
}

/* Up to *len queued values as 32-bit integers (the caller reads value k at Short index 2k).
 * An empty queue gives *len = 0 and 0, which ends the callers' drain loops. */
int16_t XferINTDataIn(int16_t *dev, void *buf, int32_t *len)
{
    int32_t n = 0, v;

    if (!dev_ok(dev)) {
        *len = 0;
        return -2;
    }
    while (n < *len && fifo_get(&v))
        memcpy((char *)buf + 4 * n++, &v, 4);
    *len = n;
    return 0;
}

/* Bulk path of oldSendCommandToUSB: *len bytes, taken as (address, data) pairs. */
int16_t XferDataOut(int16_t *dev, uint16_t **data, int32_t *len)
{
    int32_t n = bstr_len(data);

    if (!dev_ok(dev)) return -2;
    if (*len < n) n = *len;
    for (int32_t i = 0; i + 1 < n; i += 2)
        reg_write(ansi_byte((*data)[i]), ansi_byte((*data)[i + 1]));
    return 0;
}

/* Bulk read into the caller's space-filled string, one character per byte; *len = count. */
int16_t XferDataIn(int16_t *dev, uint16_t **data, int32_t *len)
{
    int32_t n = 0, room = bstr_len(data), v;

    if (!dev_ok(dev)) return -2;
    if (*len < room) room = *len;
    while (n < room && fifo_get(&v))
        (*data)[n++] = ansi_char(v & 0xFF);
    *len = n;
    return 0;
}

/* CaptureDataIF: starts a capture (10FF), reads up to *count 24-bit readings, stops it (1000).
 * Returns one more than the 128-reading packets read. The string argument is not used. */
int32_t CaptureData(int16_t *dev, int32_t *data, int32_t *count, uint16_t **unused)
{
    long long n;
    int b;

    (void)unused;
    if (!dev_ok(dev)) return -2;
    reg_write(R_START, 0xFF);
    n = stream.nwords < *count ? stream.nwords : (*count > 0 ? *count : 0);
    for (long long w = 0; w < n; w++)
        data[w] = cap_word(&stream, w, &b);
    stream.nwords = stream_next = 0;
    reg_write(R_START, 0);
    *count = (int32_t)n;
    return (int32_t)((n + 127) / 128) + 1;
}

/* XORs each byte of text with the key repeated; returns the text length. */
int32_t xorString(uint16_t **text, uint16_t **key)
{
    int32_t n = bstr_len(text), k = bstr_len(key);

    for (int32_t i = 0; k > 0 && i < n; i++)
        (*text)[i] = ansi_char(ansi_byte((*text)[i]) ^ ansi_byte((*key)[i % k]));
    return n;
}

/* ---- exports: captures computed in the library ---- */

/* Statistics per channel-side c (c < N: channel c+1 on side A, else channel c-N+1 on side B),
 * over the same samples that go into data (stream order: each 2N block is one DVALID of the
 * first side, then one of the other). *aorb is 0 when side A comes first, 1 when B does,
 * which is how TakeDataFast lays the blocks out. */
static int32_t fast_capture(double *avg, double *rms, double *p2p, double *mx, double *mn,
                            int32_t arrsize, int32_t nch, int32_t nvals, double *data, int32_t *aorb)
{
    Capture c;
    int b;

    if (nch <= 0 || nvals <= 0) return -1;
    c = cap_from_regs();
    c.nch = nch;
    c.nwords = (long long)nch * nvals;
    last = c;
    reg[R_START] = 3;
    if (data)
        for (long long w = 0; w < c.nwords; w++)
            data[w] = cap_word(&c, w, &b);
    for (int32_t set = 0; set < 2 * nch && set < arrsize; set++) {
        int side = set >= nch, ch = set % nch + 1;
        double sum = 0, ss = 0, lo = 0, hi = 0, mean;
        long long k, w;
        for (k = 0; (w = cap_index(&c, ch, side, k)) < c.nwords; k++) {
            double s = cap_word(&c, w, &b);
            sum += s;
            if (k == 0 || s < lo) lo = s;
            if (k == 0 || s > hi) hi = s;
        }
        mean = k ? sum / k : 0;
        for (long long i = 0; i < k; i++) {
            double d = cap_word(&c, cap_index(&c, ch, side, i), &b) - mean;
            ss += d * d;
        }
        avg[set] = mean;
        rms[set] = k ? sqrt(ss / k) : 0;
        p2p[set] = hi - lo;
        mx[set] = hi;
        mn[set] = lo;
    }
    if (aorb) *aorb = c.first_b;
    return 0;
}

int32_t FastDataCap(double *avg, double *rms, double *p2p, double *mx, double *mn,
                    int32_t arrsize, int32_t channels, int32_t ndvalid)
{
    return fast_capture(avg, rms, p2p, mx, mn, arrsize, channels, ndvalid, NULL, NULL);
}

int32_t FastAllDataCap(double *avg, double *rms, double *p2p, double *mx, double *mn,
                       int32_t arrsize, int32_t channels, int32_t ndvalid, double *data, int32_t *aorb)
{
    return fast_capture(avg, rms, p2p, mx, mn, arrsize, channels, ndvalid, data, aorb);
}

/* USBIO's Request Data: n samples of a capture set up by the registers, in stream order. */
int32_t RequestDataFunc(double *data, int32_t n)
{
    Capture c = cap_from_regs();
    int b;

    if (c.nch == 0 || n < 0) return -1;
    c.nwords = n;
    for (int32_t w = 0; w < n; w++)
        data[w] = cap_word(&c, w, &b);
    return n;
}

/* USBIO's Pass Array test: the caller compares out with in. */
int32_t PassArray(int32_t n, int32_t *in, int32_t *out)
{
    if (n > 0) memcpy(out, in, (size_t)n * sizeof *in);
    return 0;
}

/* Where this call's arrays hold each register: at its own index, except the DVALID count,
 * listed high byte first at 13..15, and the non-continuous flag, listed at 55; the board holds
 * them at 0D..0F low byte first and at 0x55, where the register dump reports them. */
static int c_path_reg(int i)
{
    switch (i) {
    case 13: return R_NDV_HI;
    case 15: return R_NDV_LO;
    case 55: return R_NONCONT;
    default: return i;
    }
}

/* WriteRegsC (indices as c_path_reg maps them). Writes the enabled registers, echoes what they
 * hold, and adds the firmware version at 94/95. DUTSelect is the transfer length (264 or 232
 * bytes); every register the caller enables is written either way. Returns the count written. */
int32_t WriteFPGARegsC(int16_t *dev, int32_t dut_select, int32_t *regs_in, int32_t *regs_out,
                       int32_t *enable)
{
    int32_t n = 0;

    (void)dut_select;
    if (!dev_ok(dev)) return -2;
    for (int i = 0; i < NREG; i++)
        if (enable[i]) {
            reg_write(c_path_reg(i), regs_in[i]);
            regs_out[i] = reg[c_path_reg(i)];
            n++;
        }
    regs_out[R_FW_HI] = reg[R_FW_HI];
    regs_out[R_FW_LO] = reg[R_FW_LO];
    return n;
}
