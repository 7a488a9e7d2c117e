/* Stand-in for Spanapi.dll, the payment terminal library that SpanapiWrapper (SpanInteg)
   declares. Built as libSpanapi.so, which Mono finds for "Spanapi.dll". The terminal answers a SALE
   from the amount given and the card in the card file (card.c): approved or declined, as XML. */
#include <stdio.h>
#include <stdint.h>
#include <string.h>
#include "card.h"

enum { API_OK = 0, API_NO_RESPONSE = 2, API_FAILED = 4 };

intptr_t api_CheckExistance(void) { return API_OK; }

intptr_t api_CheckExistanceWithCom(const char *port) {
    return (port && *port) ? API_OK : API_NO_RESPONSE;
}

static intptr_t perform(const char *port, const char *command, const char *amount, char *xml, int64_t *len) {
    if (port && !*port) return API_NO_RESPONSE;
    if (!command || strcmp(command, "SALE") != 0 || !xml) return API_FAILED;
    long long minor = 0;
    for (const char *p = amount; p && *p && *p != '.' && *p != ','; p++)
        if (*p >= '0' && *p <= '9') minor = minor * 10 + (*p - '0');
    stub_result r;
    stub_decide(minor, &r);
    int n = sprintf(xml,
        "<Transaction><Result English=\"%s\" Code=\"%s\"/><CardScheme ID=\"%s\" English=\"%s\"/>"
        "<Amount>%lld</Amount><PAN>%s</PAN><RRN>%s</RRN><STAN>%s</STAN><AuthCode>%s</AuthCode>"
        "<TerminalID>%s</TerminalID><DateTime>%s</DateTime></Transaction>",
        r.text, r.code, r.scheme, r.scheme_name, minor, r.masked_pan, r.rrn, r.stan, r.auth,
        r.terminal_id, r.datetime);
    if (len) *len = n;
    return API_OK;
}

intptr_t api_PerformMadaEcrTrx(const char *command, const char *track2, const char *amount,
                               const char *sub, char *xml, int64_t *len) {
    return perform(NULL, command, amount, xml, len);
}

intptr_t api_PerformMadaEcrTrxWithCom(const char *port, const char *command, const char *track2,
                                      const char *amount, const char *sub, char *xml, int64_t *len) {
    return perform(port ? port : "", command, amount, xml, len);
}
