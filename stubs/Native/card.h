/* Stand-in for the card reader of the payment terminals (Spanapi.dll, madaapi_v1_9.dll): the card
   "presented" to the terminal is read from a local file, and the terminal approves or declines
   from that card and the amount it is given. Same rules as stubs/Terminal/TerminalCard.vb (managed stand-ins). */
#ifndef STUB_CARD_H
#define STUB_CARD_H
typedef struct {
    char pan[24], expiry[8], scheme[4], name[40];
    long long balance_minor;
} stub_card;
typedef struct {
    int approved;
    char code[4];          /* 000 approved, 100 bad amount, 101 expired, 111 invalid card, 116 no funds */
    char text[24];         /* APPROVED / DECLINED */
    char scheme[4];        /* P1 VC MC AX DM GN */
    char scheme_name[24];  /* mada, Visa, MASTERCARD ... */
    char masked_pan[40], rrn[24], stan[8], auth[8], terminal_id[20], merchant_id[20], datetime[16];
    long long amount_minor;
} stub_result;
void stub_load_card(stub_card *card);
void stub_decide(long long amount_minor, stub_result *r);
long long stub_parse_minor(const char *text);
#endif
