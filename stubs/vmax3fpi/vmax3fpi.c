/* Stand-in for vmax3fpi.dll, the native driver of the Vmax fiscal printers, which can't be had.
 * Mono loads it as libvmax3fpi.so in place of the DLL. It talks to no device: it answers each
 * command from what it was sent, keeping the open document's items and payments, the document
 * counters and the day's totals, which a Z report closes. A printer answers on ports 1 and up.
 * The text lines of a document ("V") go on the paper roll: the file VMAX3FPI_ROLLO names, if set.
 * Build: gcc -shared -fPIC -o libvmax3fpi.so vmax3fpi.c */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <stdint.h>
#include <ctype.h>
#include <time.h>

#define FS 0x1C
static int port;                      /* open port, 0 when closed */
static char msg[2048]; static size_t msglen;
static char resp[8][1024]; static int nresp;
static uint32_t lasterr;
/* fiscal memory */
static unsigned ultFact, ultNC, ultFactAnul, ultNCAnul, numZ, factDia, ncDia;
static char doc;                      /* 0 none, 'F' invoice, 'C' credit note, 'N' non-fiscal */
static long long subtotal, pagado;    /* cents */
static long long venta[4], dev[4];    /* day's totals by tax class E, G, R, A (cents) */

static void now(char *out, const char *fmt) { time_t t = time(NULL); strftime(out, 32, fmt, localtime(&t)); }
static long long digits(const char *s) { long long v = 0; for (; *s && *s != FS; s++) if (isdigit((unsigned char)*s)) v = v * 10 + (*s - '0'); return v; }
static void reply(const char *s) { snprintf(resp[nresp++], sizeof resp[0], "%s", s); }

static void item(const char *m, int devolucion, int signo) {
    /* letter, type, 20 chars quantity x price, amount (12 or 10 digits, cents), tax code; a discount takes it off */
    size_t n = strlen(m); if (n < 24) { lasterr = 4; return; }
    char amount[16] = {0}; size_t w = n - 23; if (w > 12) w = 12;
    memcpy(amount, m + 22, w);
    long long v = signo * digits(amount); int tax = m[n - 1] - '0'; if (tax < 0 || tax > 3) tax = 0;
    subtotal += v;
    if (doc == 'C' || devolucion) dev[tax] += v; else venta[tax] += v;
}

static void mf(char *out, size_t sz, unsigned z) {
    char fh[32], d[8]; now(fh, "%d%m%Y%H%M"); now(d, "%H%M");
    snprintf(out, sz, "%u*%-12.12s%lld*%lld*%lld*%lld*%lld*%lld*%lld*%lld*0*0*0*0*1600*800*2200*%u*%-12.12s%u*%u*2Bs.STB0000001%-12.12s",
             z, fh, venta[0], venta[1], venta[2], venta[3], dev[0], dev[1], dev[2], dev[3], ultFact, fh, factDia, ncDia, fh);
}

static void run(void) {
    char buf[1024], fh[32];
    const char *m = msg;
    FILE *rollo;
    nresp = 0; lasterr = 0;
    switch (m[0]) {
    case 'L':                                   /* open a fiscal document: "L&" + type */
        if (doc) { lasterr = 4; break; }
        doc = (m[2] == '2') ? 'C' : 'F'; subtotal = pagado = 0;
        snprintf(buf, sizeof buf, "%u*%u", doc == 'F' ? ultFact + 1 : ultNC + 1, doc == 'F' ? ultFactAnul : ultNCAnul);
        reply(buf); break;
    case 'H': case 'N': item(m, 0, 1); break;
    case '`': case '[': item(m, 0, -1); break;
    case 'V':
        if (getenv("VMAX3FPI_ROLLO") && (rollo = fopen(getenv("VMAX3FPI_ROLLO"), "a"))) { fprintf(rollo, "%s\n", m + 1); fclose(rollo); }
        break;
    case 'I': case 'R': item(m, 1, 1); break;
    case 'O': snprintf(buf, sizeof buf, "%lld", subtotal); reply(buf); break;
    case 'P': case 'a':                         /* payment: letter, type, 20 chars, amount */
        if (doc != 'F' && doc != 'C') { lasterr = 4; break; }
        pagado += digits(m + (strlen(m) > 22 ? 22 : strlen(m))); break;
    case 'M':                                   /* close: needs the document paid */
        if ((doc != 'F' && doc != 'C') || pagado < subtotal) { lasterr = 4; break; }
        if (doc == 'F') { ultFact++; factDia++; } else { ultNC++; ncDia++; }
        doc = 0; break;
    case 'Q':
        if (doc == 'F') ultFactAnul = ultFact + 1; else if (doc == 'C') ultNCAnul = ultNC + 1;
        doc = 0; break;
    case 'S': if (doc) lasterr = 4; else doc = 'N'; break;
    case 'T': if (doc != 'N') lasterr = 4; else doc = 0; break;
    case 'Z':                                   /* Z report: closes the day's totals */
        if (doc) { lasterr = 4; break; }
        numZ++; factDia = ncDia = 0; memset(venta, 0, sizeof venta); memset(dev, 0, sizeof dev); break;
    case 'X': if (doc) lasterr = 4; break;
    case 'Y':
        if (m[1] == '0') {
            now(fh, "%d%m%Y%H%M");
            snprintf(buf, sizeof buf, "SENIAT    J-00000000-0   1600*0800*2200*2BOLIVARES Bs.3STB0000001%s", fh);
            reply(buf);
        } else if (m[1] == '3') {
            snprintf(buf, sizeof buf, "%08u*%08u*%08u*%08u", ultFact, ultFactAnul, ultNC, ultNCAnul); reply(buf);
        } else if (m[1] == '1') { mf(buf, sizeof buf, numZ); reply(buf); }
        else if (m[1] == '4') {
            unsigned z = (unsigned)atoi(m + 2);
            if (z < 1 || z > numZ) { lasterr = 4; break; }
            mf(buf, sizeof buf, z); reply(buf);
        }
        break;
    case 'f': now(fh, "%d%m%Y%H%M"); reply(fh); break;
    case '!': reply("VE"); reply("1"); reply("0"); reply("VMAX"); reply("STAND-IN"); reply("48"); break;
    case 'J': reply("48"); break;
    default: break;                             /* text lines, drawer, configuration: accepted */
    }
}

void GetApiVersion(char *v) { if (v) { size_t n = strlen(v); strncpy(v, "1.0", n); } }
uint32_t OpenSerialPort(uint16_t p, uint32_t baud) { (void)baud; if (p < 1) return 1; port = p; return 0; }
uint32_t CloseSerialPort(void) { port = 0; return 0; }
void NewMessage(void) { msglen = 0; msg[0] = 0; }
uint32_t AddMessageField(const char *f, uint32_t len) {
    size_t n = strlen(f); if (len < n) n = len;
    if (msglen + n >= sizeof msg) return 1;
    memcpy(msg + msglen, f, n); msglen += n; msg[msglen] = 0; return 0;
}
uint32_t AddFieldSeparator(void) { return AddMessageField("\x1C", 1); }
uint32_t SendSerialMessage(int timeout) { (void)timeout; if (!port) { lasterr = 1; return 1; } run(); return 0; }
uint32_t GetCommunicationState(void) { return 0; }
uint32_t GetLastCommError(void) { return lasterr; }
uint32_t GetResponseField(uint8_t *buf, uint32_t *len, uint32_t n) {
    if (n < 1 || (int)n > nresp) { *len = 0; return 1; }
    *len = (uint32_t)strlen(resp[n - 1]); memcpy(buf, resp[n - 1], *len); return 0;
}
uint32_t GetResponseBytes(uint8_t *buf, uint32_t idx, uint32_t len) {
    (void)idx; memset(buf, '0', len); return 0;
}
void CharSubstitution(const char *in, char *out) { size_t n = strlen(out); strncpy(out, in, n); }
