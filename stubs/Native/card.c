/* Stand-in for the card side of the payment terminals: see card.h. The card file is named by the
   environment variable TERMINAL_CARD, else terminal-card.txt in the current folder; lines KEY=VALUE
   with PAN, EXPIRY (YYMM), SCHEME (P1/VC/MC/AX/DM/GN), BALANCE (e.g. 5000.00) and NAME. Without a
   file the terminal reads a default mada card. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>
#include <time.h>
#include <sys/time.h>
#include <unistd.h>
#include "card.h"

static void copy(char *dst, size_t n, const char *src) { strncpy(dst, src, n - 1); dst[n - 1] = 0; }

long long stub_parse_minor(const char *text) {
    /* "12.34" -> 1234; digits only otherwise */
    long long whole = 0, frac = 0; int fd = 0, seen = 0, dot = 0;
    if (!text) return 0;
    for (const char *p = text; *p; p++) {
        if (*p == '.' || *p == ',') { if (dot) break; dot = 1; continue; }
        if (!isdigit((unsigned char)*p)) { if (seen) break; else continue; }
        seen = 1;
        if (!dot) whole = whole * 10 + (*p - '0');
        else if (fd < 2) { frac = frac * 10 + (*p - '0'); fd++; }
    }
    if (fd == 1) frac *= 10;
    return whole * 100 + frac;
}

void stub_load_card(stub_card *c) {
    copy(c->pan, sizeof c->pan, "5888840000000013");
    copy(c->expiry, sizeof c->expiry, "3012");
    c->scheme[0] = 0;
    copy(c->name, sizeof c->name, "MADA TEST CARD");
    c->balance_minor = 500000;
    const char *path = getenv("TERMINAL_CARD");
    FILE *f = fopen(path && *path ? path : "terminal-card.txt", "r");
    if (!f) return;
    char line[256];
    while (fgets(line, sizeof line, f)) {
        char *eq = strchr(line, '='), *end;
        if (!eq) continue;
        *eq = 0;
        char *key = line, *val = eq + 1;
        while (isspace((unsigned char)*key)) key++;
        for (end = key + strlen(key); end > key && isspace((unsigned char)end[-1]); ) *--end = 0;
        while (isspace((unsigned char)*val)) val++;
        for (end = val + strlen(val); end > val && isspace((unsigned char)end[-1]); ) *--end = 0;
        if (!strcasecmp(key, "PAN")) { char *d = c->pan; for (char *p = val; *p && d < c->pan + 19; p++) if (isdigit((unsigned char)*p)) *d++ = *p; *d = 0; }
        else if (!strcasecmp(key, "EXPIRY")) copy(c->expiry, sizeof c->expiry, val);
        else if (!strcasecmp(key, "SCHEME")) copy(c->scheme, sizeof c->scheme, val);
        else if (!strcasecmp(key, "NAME")) copy(c->name, sizeof c->name, val);
        else if (!strcasecmp(key, "BALANCE")) c->balance_minor = stub_parse_minor(val);
    }
    fclose(f);
}

static int luhn_ok(const char *pan) {
    int n = (int)strlen(pan), sum = 0;
    if (n < 12) return 0;
    for (int i = 0; i < n; i++) {
        int d = pan[n - 1 - i] - '0';
        if (i % 2) { d *= 2; if (d > 9) d -= 9; }
        sum += d;
    }
    return sum % 10 == 0;
}

static const char *scheme_of(const char *given, const char *pan) {
    if (given && *given) return given;
    if (!strncmp(pan, "5888", 4) || !strncmp(pan, "4464", 4) || !strncmp(pan, "9682", 4)) return "P1";
    if (pan[0] == '4') return "VC";
    if (!strncmp(pan, "34", 2) || !strncmp(pan, "37", 2)) return "AX";
    if (!strncmp(pan, "50", 2) || !strncmp(pan, "6", 1)) return "DM";
    if (pan[0] == '5' || pan[0] == '2') return "MC";
    return "GN";
}

static const char *scheme_name(const char *s) {
    if (!strcmp(s, "P1")) return "mada";
    if (!strcmp(s, "VC")) return "Visa";
    if (!strcmp(s, "MC")) return "MASTERCARD";
    if (!strcmp(s, "AX")) return "AMERICAN EXPRESS";
    if (!strcmp(s, "DM")) return "MAESTRO";
    return "GCCNET";
}

void stub_decide(long long amount, stub_result *r) {
    static int counter = 0;
    stub_card c;
    stub_load_card(&c);
    memset(r, 0, sizeof *r);
    r->amount_minor = amount;
    time_t now = time(NULL);
    struct tm tm = *localtime(&now);
    int yymm = (tm.tm_year % 100) * 100 + tm.tm_mon + 1;
    const char *code = "000";
    if (amount <= 0) code = "100";
    else if (!luhn_ok(c.pan)) code = "111";
    else if (atoi(c.expiry) < yymm) code = "101";
    else if (amount > c.balance_minor) code = "116";
    copy(r->code, sizeof r->code, code);
    r->approved = !strcmp(code, "000");
    copy(r->text, sizeof r->text, r->approved ? "APPROVED" : "DECLINED");
    copy(r->scheme, sizeof r->scheme, scheme_of(c.scheme, c.pan));
    copy(r->scheme_name, sizeof r->scheme_name, scheme_name(r->scheme));
    int n = (int)strlen(c.pan);
    snprintf(r->masked_pan, sizeof r->masked_pan, "%.6s******%s", c.pan, n > 4 ? c.pan + n - 4 : c.pan);
    counter++;
    /* The STAN (and the RRN made from it) differ between terminals (processes) and between calls. */
    struct timeval tv;
    gettimeofday(&tv, NULL);
    long long ms = (tm.tm_hour * 3600LL + tm.tm_min * 60 + tm.tm_sec) * 1000 + tv.tv_usec / 1000;
    int stan = (int)((ms + counter * 7919LL + (long long)getpid() * 104729LL) % 1000000);
    snprintf(r->stan, sizeof r->stan, "%06d", stan);
    snprintf(r->rrn, sizeof r->rrn, "%02d%03d%07d", tm.tm_year % 100, tm.tm_yday + 1, stan);
    if (r->approved) snprintf(r->auth, sizeof r->auth, "%06lld", (amount * 7919 + stan) % 1000000);
    copy(r->terminal_id, sizeof r->terminal_id, "STUB0001");
    copy(r->merchant_id, sizeof r->merchant_id, "STUBMERCHANT01");
    strftime(r->datetime, sizeof r->datetime, "%y%m%d%H%M%S", &tm);
}
