/* Stand-in for madaapi_v1_9.dll (api_RequestCOMTrxn), the serial payment terminal library that
   PointOfSales and SettingSystem declare. Built as libmadaapi_v1_9.so, which Mono finds for
   "madaapi_v1_9.dll". The request "<amount in minor units>;0;1!" is answered from the card in the
   card file (card.c): response code 000 approves, any other declines. */
#include <stdio.h>
#include <stdint.h>
#include <string.h>
#include <stdlib.h>
#include "card.h"

static void put(uint8_t *dst, int size, const char *src) {
    if (!dst) return;
    memset(dst, 0, size);
    int n = (int)strlen(src);
    memcpy(dst, src, n < size - 1 ? n : size - 1);
}

intptr_t api_RequestCOMTrxn(int port, int rate, int x, int y, int z, const uint8_t *inOutBuff,
                            uint8_t *intval, int trnxType, uint8_t *panNo, uint8_t *purAmount,
                            uint8_t *stanNo, uint8_t *dataTime, uint8_t *expDate, uint8_t *trxRrn,
                            uint8_t *authCode, uint8_t *rspCode, uint8_t *terminalId, uint8_t *schemeId,
                            uint8_t *merchantId, uint8_t *addtlAmount, uint8_t *ecrrefno, uint8_t *version,
                            uint16_t *outResp, uint8_t *outRespLen) {
    if (port <= 0 || !inOutBuff || !intval) return 1;   /* no terminal on that port */
    char req[256];
    int n = intval[0];
    memcpy(req, inOutBuff, n);
    req[n] = 0;
    long long minor = atoll(req);                         /* first field: amount in minor units */
    stub_result r;
    stub_decide(minor, &r);
    char amount[16];
    snprintf(amount, sizeof amount, "%012lld", minor);
    put(panNo, 23, r.masked_pan);
    put(purAmount, 13, amount);
    put(stanNo, 7, r.stan);
    put(dataTime, 13, r.datetime);
    stub_card c;
    stub_load_card(&c);
    put(expDate, 5, c.expiry);
    put(trxRrn, 13, r.rrn);
    put(authCode, 7, r.auth);
    put(rspCode, 4, r.code);
    put(terminalId, 17, r.terminal_id);
    put(schemeId, 3, r.scheme);
    put(merchantId, 16, r.merchant_id);
    put(addtlAmount, 13, "000000000000");
    put(ecrrefno, 17, "");
    put(version, 10, "STUB1.9");
    char text[160];
    int len = snprintf(text, sizeof text, "%s;%s;%s;%s;%s;%s;%s;%s", r.code, r.text, r.scheme,
                       r.masked_pan, amount, r.rrn, r.stan, r.auth);
    if (outResp) { for (int i = 0; i <= len; i++) outResp[i] = (uint8_t)text[i]; }
    if (outRespLen) outRespLen[0] = (uint8_t)(len > 255 ? 255 : len);
    return 0;
}
