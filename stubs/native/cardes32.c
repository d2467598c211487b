/* Stand-in for cardes32.DLL (Carrick DES): DES in ECB mode, 8-byte blocks, under the 8-byte key
 * given to CARRINITIALIZEKEYSPACE; the cipher itself is OpenSSL's libcrypto. The Windows DLL saw
 * ANSI (code page 1252) strings; under Mono the strings arrive as UTF-8, so they are turned into
 * 1252 bytes on the way in and back into UTF-8 on the way out. Functions return 0 on success. */
#include <stdint.h>
#include <string.h>
#include <openssl/des.h>

#define SLOTS 16
static DES_key_schedule ks[SLOTS];
static int used[SLOTS];

static const uint16_t cp1252[32] = { /* 0x80-0x9F; the undefined ones map to U+0080+n */
    0x20AC, 0x81, 0x201A, 0x0192, 0x201E, 0x2026, 0x2020, 0x2021, 0x02C6, 0x2030, 0x0160, 0x2039,
    0x0152, 0x8D, 0x017D, 0x8F, 0x90, 0x2018, 0x2019, 0x201C, 0x201D, 0x2022, 0x2013, 0x2014,
    0x02DC, 0x2122, 0x0161, 0x203A, 0x0153, 0x9D, 0x017E, 0x0178 };

static size_t to_bytes(const char *s, unsigned char *out, size_t max) { /* UTF-8 -> 1252 */
    const unsigned char *p = (const unsigned char *)s;
    size_t n = 0;
    while (*p && n < max) {
        unsigned c = *p++, extra = c >= 0xF0 ? 3 : c >= 0xE0 ? 2 : c >= 0xC0 ? 1 : 0;
        if (extra) c &= 0x3F >> extra;
        while (extra-- && (*p & 0xC0) == 0x80) c = c << 6 | (*p++ & 0x3F);
        for (int i = 0; i < 32; i++) if (c >= 0x100 && cp1252[i] == c) c = 0x80 + i;
        out[n++] = (unsigned char)c;
    }
    return n;
}

/* 1252 -> UTF-8 over the existing text of out (the caller's space-filled buffer), no terminator. */
static void from_bytes(const unsigned char *b, size_t n, char *out) {
    size_t cap = strlen(out), k = 0;
    for (size_t i = 0; i < n; i++) {
        unsigned c = b[i] >= 0x80 && b[i] < 0xA0 ? cp1252[b[i] - 0x80] : b[i];
        char u[3]; size_t len = c < 0x80 ? 1 : c < 0x800 ? 2 : 3;
        if (len == 1) u[0] = c;
        else if (len == 2) u[0] = 0xC0 | c >> 6, u[1] = 0x80 | (c & 0x3F);
        else u[0] = 0xE0 | c >> 12, u[1] = 0x80 | (c >> 6 & 0x3F), u[2] = 0x80 | (c & 0x3F);
        if (k + len > cap) break;
        memcpy(out + k, u, len); k += len;
    }
}

int CARRCREATEKEYSPACE(void) {
    for (int i = 0; i < SLOTS; i++) if (!used[i]) { used[i] = 1; return i + 1; }
    return 0;
}

static int ok(int h) { return h >= 1 && h <= SLOTS && used[h - 1]; }

int CARRINITIALIZEKEYSPACE(int h, const char *key, int keyLen) {
    unsigned char k[8] = { 0 };
    if (!ok(h) || !key || keyLen != 8 || to_bytes(key, k, 8) != 8) return -1;
    DES_set_key_unchecked((const_DES_cblock *)k, &ks[h - 1]);
    return 0;
}

/* numberOfBlocks bounds the work (DecryptString passes the character count); the input's own
 * length, padded with spaces to whole blocks, is what gets processed. */
static int des_run(int h, const char *in, char *out, int64_t numberOfBlocks, int enc) {
    unsigned char b[4096];
    if (!ok(h) || !in || !out || numberOfBlocks < 0) return -1;
    size_t max = numberOfBlocks * 8 < (int64_t)sizeof b ? (size_t)numberOfBlocks * 8 : sizeof b;
    size_t n = to_bytes(in, b, max);
    while (n % 8) b[n++] = ' ';
    for (size_t i = 0; i < n; i += 8)
        DES_ecb_encrypt((const_DES_cblock *)(b + i), (DES_cblock *)(b + i), &ks[h - 1], enc);
    from_bytes(b, n, out);
    return 0;
}

int CARRENCRYPT(int h, const char *in, char *out, int64_t n) { return des_run(h, in, out, n, DES_ENCRYPT); }
int CARRDECRYPT(int h, const char *in, char *out, int64_t n) { return des_run(h, in, out, n, DES_DECRYPT); }

/* The key's twin: DES ignores each byte's low (parity) bit, so flipping them gives the same key. */
int CARRFINDKEYTWIN(char *key2, int64_t keyLen) {
    unsigned char k[8];
    if (!key2 || keyLen != 8 || to_bytes(key2, k, 8) != 8) return -1;
    for (int i = 0; i < 8; i++) k[i] ^= 1;
    from_bytes(k, 8, key2);
    return 0;
}

void CARRCLEARKEYSPACE(int h) { if (ok(h)) memset(&ks[h - 1], 0, sizeof ks[0]); }

int64_t CARRDESTROYKEYSPACE(int h) {
    if (!ok(h)) return -1;
    CARRCLEARKEYSPACE(h);
    used[h - 1] = 0;
    return 0;
}
