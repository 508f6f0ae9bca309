/* Stand-in for AEG_COM_FISCAL.dll, the native driver of the AEG fiscal printers, which can't be had.
 * Mono loads it as libAEG_COM_FISCAL.so in place of the DLL. It talks to no device: each JSON
 * command sent with bEnviar_Mensaje gets an answer {"code","cmd","dataD"} from what it was sent,
 * keeping the open document's total and payments, the document counters and the day's totals,
 * which a Z report closes. A port "COMn" with n >= 1 (mode 1) or any address (modes 2 and 3) answers.
 * Build: gcc -shared -fPIC -o libAEG_COM_FISCAL.so AEG_COM_FISCAL.c */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <ctype.h>
#include <time.h>

static int abierto;
static char nombre[128], resp[512];
static char doc;                        /* 0 none, 'F' invoice, 'C' credit note, 'D' debit note, 'N' non-fiscal */
static long long total, pagado, ultimo; /* cents; ultimo is the last item */
static unsigned ultF, ultNC, ultND, ultDNF, numZ;
static long long diaF, diaNC, diaND; static unsigned cantF, cantNC, cantND;
static long long zF[1000], zNC[1000];  /* invoice and credit note totals of each Z */
static long desfase;                    /* seconds the printer clock is set apart from this machine's */

/* the value after "key": in the message, as text (quotes removed) */
static int valor(const char *m, const char *key, char *out, size_t sz) {
    char k[32]; snprintf(k, sizeof k, "\"%s\"", key);
    const char *p = strstr(m, k); if (!p) return 0;
    p += strlen(k); while (*p == ' ' || *p == ':') p++;
    size_t n = 0;
    if (*p == '"') { p++; while (*p && *p != '"' && n + 1 < sz) out[n++] = *p++; }
    else while (*p && *p != ',' && *p != '}' && *p != ']' && n + 1 < sz) out[n++] = *p++;
    out[n] = 0; return 1;
}
/* an amount: with a decimal point or comma it is in units, without one in hundredths */
static long long centesimos(const char *m, const char *key) {
    char v[64]; if (!valor(m, key, v, sizeof v)) return 0;
    if (strchr(v, ',')) *strchr(v, ',') = '.';
    if (strchr(v, '.')) { double d = strtod(v, NULL) * 100; return (long long)(d + (d < 0 ? -0.5 : 0.5)); }
    return atoll(v);
}
static long long entero(const char *m, const char *key) { char v[64]; return valor(m, key, v, sizeof v) ? atoll(v) : 0; }
static void fecha(char *out, size_t sz, const char *fmt) { time_t t = time(NULL) + desfase; strftime(out, sz, fmt, localtime(&t)); }
static int fin(const char *c, const char *suf) { size_t a = strlen(c), b = strlen(suf); return a >= b && !strcmp(c + a - b, suf); }
static char tipo(const char *c) { return fin(c, "NC") ? 'C' : fin(c, "ND") ? 'D' : fin(c, "DNF") ? 'N' : 'F'; }

static const char *run(const char *m, char *dato) {
    char c[32], s[64];
    if (!valor(m, "cmd", c, sizeof c)) return "16";
    if (!strcmp(c, "StaInf")) {
        valor(m, "status", s, sizeof s);
        if (!strcmp(s, "StaPtr")) sprintf(dato, "%c", doc ? doc : '0');
        else if (!strcmp(s, "StaFeHo")) fecha(dato, 32, "%d/%m/%Y %H%M%S");
        else if (!strcmp(s, "StaSer")) strcpy(dato, "AEG0000001");
        else if (!strcmp(s, "StaRif")) strcpy(dato, "J-00000000-0");
        else if (!strcmp(s, "StaCont")) sprintf(dato, "%u|%u|%u|%u", ultF, ultNC, ultND, numZ);
        else if (!strcmp(s, "StaRed")) strcpy(dato, strncmp(nombre, "COM", 3) ? nombre : "");
        else return "21";
        return "0";
    }
    if (!strncmp(c, "enc", 3)) { if (doc) return "17"; doc = tipo(c); total = pagado = ultimo = 0; return "0"; }
    if (!strcmp(c, "anulDoc")) { doc = 0; return "0"; }
    if (!strcmp(c, "impRepX") || !strcmp(c, "genImpRepZ")) {
        if (doc) return "17";
        sprintf(dato, "Z %u F %u %lld NC %u %lld ND %u %lld", numZ + 1, cantF, diaF, cantNC, diaNC, cantND, diaND);
        if (c[0] == 'g') {
            if (numZ < 1000) { zF[numZ] = diaF; zNC[numZ] = diaNC; }
            numZ++; diaF = diaNC = diaND = 0; cantF = cantNC = cantND = 0;
        }
        return "0";
    }
    if (!strcmp(c, "repMFZ") || !strcmp(c, "repMAN")) {
        long long d = entero(m, "desde"), h = entero(m, "hasta"), f = 0, n = 0;
        if (doc) return "17";
        if (d < 1 || h < d || (c[4] == 'F' && h > numZ)) return "48";
        if (c[4] == 'F') for (long long i = d; i <= h && i <= 1000; i++) { f += zF[i - 1]; n += zNC[i - 1]; }
        sprintf(dato, "%lld-%lld F %lld NC %lld", d, h, f, n);
        return "0";
    }
    if (!strcmp(c, "repMFF") || !strcmp(c, "repMAF")) {
        char d[16] = "", h[16] = "";
        valor(m, "desde", d, sizeof d); valor(m, "hasta", h, sizeof h);
        if (doc) return "17";
        if (strlen(d) != 8 || strlen(h) != 8) return "21";
        sprintf(dato, "%s-%s Z %u", d, h, numZ);
        return "0";
    }
    if (!strcmp(c, "cfgFeHo")) {
        char f[16] = "", h[16] = "0000"; struct tm t = {0};
        valor(m, "fecha", f, sizeof f); valor(m, "hora", h, sizeof h);
        if (doc || strlen(f) != 8 || sscanf(f, "%2d%2d%4d", &t.tm_mday, &t.tm_mon, &t.tm_year) != 3) return "42";
        sscanf(h, "%2d%2d", &t.tm_hour, &t.tm_min);
        t.tm_mon--; t.tm_year -= 1900; t.tm_isdst = -1; desfase = (long)(mktime(&t) - time(NULL));
        return "0";
    }
    if (!strcmp(c, "abrGav") || !strcmp(c, "cfgPago") || !strcmp(c, "cfgWifi")) return doc ? "17" : "0";
    if (!strcmp(c, "codBar")) return doc ? "0" : "17";
    /* the rest belong to the open document: client data, affected document, items, discounts, payments, text lines */
    static const char *deDoc[] = {"pro", "des", "Rec", "subTo", "endPo", "pago", "end", "cli", "nroFac", "fechFac",
                                  "conSer", "rifCi", "razSoc", "comPo", "pieTi", "aperDNF", "efe", NULL};
    int conocido = 0;
    for (int i = 0; deDoc[i]; i++) if (!strncmp(c, deDoc[i], strlen(deDoc[i]))) conocido = 1;
    if (!conocido) return "5";
    if (!doc || tipo(c) != doc) return "17";
    if (!strcmp(c, "proF") || !strcmp(c, "prodNC") || !strcmp(c, "prodND")) {
        ultimo = centesimos(m, "pre") * entero(m, "cant") / 1000; /* price in cents, quantity in thousandths */
        total += ultimo; return "0";
    }
    if (!strncmp(c, "desPo", 5) || !strncmp(c, "RecPo", 5)) {
        long long v = ultimo * centesimos(m, "data") / 10000; total += c[0] == 'd' ? -v : v; return "0";
    }
    if (!strncmp(c, "desMo", 5) || !strncmp(c, "RecMo", 5)) { long long v = centesimos(m, "data"); total += c[0] == 'd' ? -v : v; return "0"; }
    if (!strncmp(c, "subTo", 5) || !strncmp(c, "endPo", 5)) {
        long long v = total * centesimos(m, "valor") / 10000, t = entero(m, "data");
        if (t == 1) total -= v; else if (t == 2) total += v;
        sprintf(dato, "%lld", total); return "0";
    }
    if (!strncmp(c, "pago", 4)) {
        pagado += centesimos(m, "valor");
        sprintf(dato, "%lld", total - pagado); return "0";
    }
    if (!strcmp(c, "endFac") || !strcmp(c, "endNC") || !strcmp(c, "endND")) {
        if (total <= 0) return "25";
        if (pagado < total) return "28";
        if (doc == 'F') { sprintf(dato, "%u", ++ultF); cantF++; diaF += total; }
        else if (doc == 'C') { sprintf(dato, "%u", ++ultNC); cantNC++; diaNC += total; }
        else { sprintf(dato, "%u", ++ultND); cantND++; diaND += total; }
        doc = 0; return "0";
    }
    if (!strcmp(c, "endDNF")) { sprintf(dato, "%u", ++ultDNF); doc = 0; return "0"; }
    return "0";
}

int bAbrir_Comunicacion(short modo, const char *puerto) {
    abierto = 0;
    if (!puerto || !*puerto) return 0;
    if (modo == 1 && (strncmp(puerto, "COM", 3) || atoi(puerto + 3) < 1)) return 0;
    snprintf(nombre, sizeof nombre, "%s", puerto); abierto = 1; return 1;
}
int bCerrar_Comunicacion(void) { abierto = 0; return 1; }
int bEnviar_Mensaje(const char *comando) {
    char dato[128] = "", c[32] = "";
    if (!abierto || !comando) return 0;
    const char *code = run(comando, dato);
    valor(comando, "cmd", c, sizeof c);
    snprintf(resp, sizeof resp, "{\"code\":\"%s\",\"cmd\":\"%s\",\"dataD\":\"%s\"}", code, c, dato);
    return 1;
}
int bLeer_Respuesta(char *buf, int size) {
    if (!abierto || !resp[0] || size < 1) return 0;
    snprintf(buf, (size_t)size, "%s", resp); resp[0] = 0; return 1;
}
