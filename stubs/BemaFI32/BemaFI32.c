/* Stand-in for BemaFI32.dll, the native driver of the Bematech fiscal printers, which can't be had.
 * Mono loads it as libBemaFI32.so in place of the DLL. It talks to no device: each call is answered
 * from what it was sent, keeping the open receipt's items, discounts and payments, the document
 * counters and the day's totals, which a Z report (ReduccionZ) closes. Calls answer 1 when done,
 * 0 when out of sequence and -2 for a wrong parameter. Reading calls write into the caller's buffer.
 * Build: gcc -shared -fPIC -o libBemaFI32.so BemaFI32.c */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

static char doc;                         /* 0 none, 'F' invoice, 'C' credit note, 'G' management report */
static int cerrando;                     /* the receipt's closing has begun: payments come next */
static long long total, pagado;          /* cents */
static unsigned ultF, ultNC, coo, numZ;  /* last invoice, last credit note, every document, Z reports */
static long long diaF, diaNC;

/* an amount with a decimal comma or point; without either, decimales implied digits */
static long long centesimos(const char *s, int decimales) {
    char v[64]; snprintf(v, sizeof v, "%s", s ? s : "");
    char *p = strrchr(v, ','); if (!p) p = strrchr(v, '.');
    if (!p) { long long n = atoll(v); for (; decimales < 2; decimales++) n *= 10; for (; decimales > 2; decimales--) n /= 10; return n; }
    *p = '.'; for (char *q = v; q < p; q++) if (*q == ',' || *q == '.') *q = ' ';
    char limpio[64]; size_t n = 0; for (char *q = v; *q && n + 1 < sizeof limpio; q++) if (*q != ' ') limpio[n++] = *q;
    limpio[n] = 0; double d = strtod(limpio, NULL) * 100; return (long long)(d + (d < 0 ? -0.5 : 0.5));
}
/* writes text into the caller's buffer, no longer than the buffer it handed */
static void poner(char *buf, const char *texto) { if (buf) { size_t n = strlen(buf), m = strlen(texto); memcpy(buf, texto, m < n ? m : n); } }
static void contador(char *buf, unsigned n) { char t[16]; snprintf(t, sizeof t, "%06u", n); poner(buf, t); }
static int abrir(char tipo) { if (doc) return 0; doc = tipo; cerrando = 0; total = pagado = 0; return 1; }

int Bematech_FI_NumeroComprobanteFiscal(char *numero) { contador(numero, doc == 'F' ? ultF + 1 : doc == 'C' ? ultNC + 1 : ultF); return 1; }
int Bematech_FI_NumeroCupon(char *numero) { contador(numero, coo); return 1; }
int Bematech_FI_NumeroReducciones(char *numero) { contador(numero, numZ); return 1; }
int Bematech_FI_NumeroSerie(char *serial) { poner(serial, "BE0000000000001"); return 1; }
int Bematech_FI_FechaHoraImpresora(char *fecha, char *hora) {
    char f[8], h[8]; time_t t = time(NULL);
    strftime(f, sizeof f, "%d%m%y", localtime(&t)); strftime(h, sizeof h, "%H%M%S", localtime(&t));
    poner(fecha, f); poner(hora, h); return 1;
}
int Bematech_FI_VersionFirmwareMFD(char *version) { poner(version, "010000"); return 1; }
int Bematech_FI_VerificaEstadoImpresora(int *ack, int *st1, int *st2) { *ack = 6; *st1 = 0; *st2 = doc ? 2 : 0; return 1; }
int Bematech_FI_RetornoImpresora(int *ack, int *st1, int *st2) { return Bematech_FI_VerificaEstadoImpresora(ack, st1, st2); }
int Bematech_FI_MonitoramentoPapel(char *lineas) { poner(lineas, "0"); return 1; }
int Bematech_FI_AccionaGaveta(void) { return 1; }
int Bematech_FI_ImprimeConfiguracionesImpresora(void) { if (doc) return 0; coo++; return 1; }

/* reports that read the fiscal memory: need no open document and a valid range */
int Bematech_FI_ImpresionCintaDetalle(const char *tipo, const char *desde, const char *hasta, const char *usuario) {
    (void)tipo; (void)usuario;
    if (doc) return 0;
    if (atoi(desde) < 1 || atoi(hasta) < atoi(desde) || (unsigned)atoi(hasta) > coo) return -2;
    coo++; return 1;
}
int Bematech_FI_LecturaMemoriaFiscalFecha(const char *fecha1, const char *fecha2) {
    if (doc) return 0;
    if (strlen(fecha1) < 6 || strlen(fecha2) < 6) return -2;
    coo++; return 1;
}
int Bematech_FI_LecturaMemoriaFiscalReduccion(const char *reduccion1, const char *reduccion2) {
    if (doc) return 0;
    if (atoi(reduccion1) < 1 || atoi(reduccion2) < atoi(reduccion1) || (unsigned)atoi(reduccion2) > numZ) return -2;
    coo++; return 1;
}
int Bematech_FI_LecturaX(void) { if (doc) return 0; coo++; return 1; }
int Bematech_FI_ReduccionZ(const char *fecha, const char *hora) {
    (void)fecha; (void)hora; if (doc) return 0; coo++; numZ++; diaF = diaNC = 0; return 1;
}

/* management report: text lines open it, CierraInformeGerencial closes it */
int Bematech_FI_InformeGerencial(const char *texto) { (void)texto; if (doc && doc != 'G') return 0; doc = 'G'; return 1; }
int Bematech_FI_CierraInformeGerencial(void) { if (doc != 'G') return 0; doc = 0; coo++; return 1; }

int Bematech_FI_AbreCupon(const char *rif) { (void)rif; return abrir('F'); }
int Bematech_FI_AbreComprobanteDeVentaEx(const char *rif, const char *nombre, const char *direccion) { (void)direccion; if (!*rif || !*nombre) return -2; return abrir('F'); }
int Bematech_FI_AbreNotaDeCredito(const char *nombre, const char *serial, const char *rif, const char *dia, const char *mes, const char *ano,
                                  const char *hora, const char *minuto, const char *segundo, const char *numero) {
    (void)nombre; (void)serial; (void)rif; (void)dia; (void)mes; (void)ano; (void)hora; (void)minuto; (void)segundo;
    if (atoi(numero) < 1) return -2;
    return abrir('C');
}
int Bematech_FI_VendeArticulo(const char *codigo, const char *descripcion, const char *alicuota, const char *tipoCantidad, const char *cantidad,
                              int decimales, const char *valorUnitario, const char *tipoDescuento, const char *descuento) {
    (void)codigo; (void)alicuota; (void)tipoCantidad;
    if ((doc != 'F' && doc != 'C') || cerrando) return 0;
    if (!*descripcion || !*cantidad) return -2;
    long long precio = centesimos(valorUnitario, decimales), cant = centesimos(cantidad, 0);   /* cant in hundredths */
    long long monto = precio * cant / 100, d = centesimos(descuento, 2);
    monto -= *tipoDescuento == '%' ? monto * d / 10000 : d;
    total += monto; return 1;
}
int Bematech_FI_ExtenderDescripcionArticulo(const char *descripcion) { (void)descripcion; return (doc == 'F' || doc == 'C') ? 1 : 0; }
/* "D" discount or "A" surcharge, "%" or "$", the value with two implied decimals */
int Bematech_FI_IniciaCierreCupon(const char *descuentoRecargo, const char *tipo, const char *valor) {
    if (doc != 'F' && doc != 'C') return 0;
    long long v = centesimos(valor, 2); if (*tipo == '%') v = total * v / 10000;
    if (*descuentoRecargo == 'D' || *descuentoRecargo == 'd') total -= v; else total += v;
    cerrando = 1; return 1;
}
int Bematech_FI_IniciaCierreCuponIGTF(const char *monto) {
    if (doc != 'F' && doc != 'C') return 0;
    total += centesimos(monto, 2); cerrando = 1; return 1;
}
int Bematech_FI_EfectuaFormaPagoDescripcionForma(const char *forma, const char *valor, const char *descripcion) {
    (void)descripcion; if ((doc != 'F' && doc != 'C') || !*forma) return 0; pagado += centesimos(valor, 2); cerrando = 1; return 1;
}
int Bematech_FI_FinalizarCierreCupon(const char *mensaje) {
    (void)mensaje;
    if ((doc != 'F' && doc != 'C') || total <= 0 || pagado < total) return 0;
    if (doc == 'F') { ultF++; diaF += total; } else { ultNC++; diaNC += total; }
    coo++; doc = 0; return 1;
}
int Bematech_FI_AnulaCupon(void) { if (doc != 'F' && doc != 'C') return 0; coo++; doc = 0; return 1; }
static int barras(const char *codigo, size_t largo) { if (!doc || !*codigo || (largo && strlen(codigo) != largo)) return -2; return 1; }
int Bematech_FI_CodigoBarrasEAN13MFD(const char *codigo) { return barras(codigo, 12); }
int Bematech_FI_CodigoBarrasCODE128MFD(const char *codigo) { return barras(codigo, 0); }
int Bematech_FI_CodigoBarrasITFMFD(const char *codigo) { return barras(codigo, 0); }
