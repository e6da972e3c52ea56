/* Stand-in for the CANBlue adapter and its ECanUsb.dll, which can't be had here: a plain native
 * library (built as libECanUsb.so) with only the entry points CANBlueConfig calls. It keeps the
 * adapter's Bluetooth and CAN parameters in memory (canOpen sets them to their defaults), answers
 * the command frames of canIoctl 0x40000040 with events, and loops the frames given to canSend
 * back to canReadT; canSend refuses a batch (status 1, transmit queue full) that would put more
 * frames than canOpen's transmit queue size on the adapter before canReadT takes them.
 * Settings: CANBLUE_BOARDID (board id text, "none" for no adapter), CANBLUE_HDSN (hardware
 * serial in hex). */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#pragma pack(push, 1)
typedef struct { uint32_t id; uint8_t len, lost, reserved[2], data[8]; uint64_t timestamp; } cmsg_t;
typedef struct { uint16_t hardware, firmware, driver, dll; uint32_t boardstatus; uint8_t boardid[32]; uint16_t features; } status_t;
typedef struct { uint32_t id; uint8_t len, reserved[3], data[8]; } evmsg_t;
#pragma pack(pop)

#define QUEUE 4096
static evmsg_t events[QUEUE];
static unsigned ev_head, ev_tail;
static cmsg_t frames[QUEUE];
static unsigned fr_head, fr_tail, tx_size;

static char name[64], pswd[16], text[1024];
static const char *addr = "98d3:31:fd5a17";
static uint32_t baud, mode, filter_count, filter_enable, filter_words[256];

static const char *board_id(void) {
    const char *s = getenv("CANBLUE_BOARDID");
    return s ? s : "CANB302123456789";
}

static uint64_t hdsn(void) {
    const char *s = getenv("CANBLUE_HDSN");
    return s ? strtoull(s, NULL, 16) : 0x42123456ULL;
}

static void event(uint32_t id, const uint8_t *data) {
    evmsg_t *e = &events[ev_head++ % QUEUE];
    memset(e, 0, sizeof *e);
    e->id = id;
    e->len = 8;
    memcpy(e->data, data, 8);
}

/* The Bluetooth module's answer goes back in events 0x40000041 of eight text bytes each. */
static void answer(const char *s) {
    uint8_t d[8];
    for (size_t n = 0; n < strlen(s); n += 8) {
        memset(d, 0, 8);
        strncpy((char *)d, s + n, 8);
        event(0x40000041, d);
    }
}

static void at_command(const char *t) {
    char out[128];
    int v5 = ((hdsn() >> 24) & 0xFF) == 0x42;
    if (strncmp(t, "AT", 2) != 0) {
        answer(t); /* not for the module: the paired peer sends it back */
        return;
    }
    if (!strncmp(t, "AT+NAME=", 8))
        snprintf(name, sizeof name, "%s", t + 8);
    else if (!strncmp(t, "AT+PSWD=", 8))
        snprintf(pswd, sizeof pswd, "%s", t + 8);
    if (v5 && !strcmp(t, "AT+NAME"))
        snprintf(out, sizeof out, "+NAME = %s\r\nOK\r\n", name);
    else if (!v5 && !strcmp(t, "AT+NAME?"))
        snprintf(out, sizeof out, "+NAME:%s\r\nOK\r\n", name);
    else if (!v5 && !strcmp(t, "AT+PSWD?"))
        snprintf(out, sizeof out, "+PSWD:%s\r\nOK\r\n", pswd);
    else if (!v5 && !strcmp(t, "AT+ADDR?"))
        snprintf(out, sizeof out, "+ADDR:%s\r\nOK\r\n", addr);
    else
        snprintf(out, sizeof out, "OK\r\n");
    answer(out);
}

static void put32(uint8_t *d, uint32_t v) {
    for (int i = 0; i < 4; i++) d[i] = (v >> (8 * i)) & 0xFF;
}

static uint32_t get32(const uint8_t *d) {
    return d[0] | d[1] << 8 | d[2] << 16 | (uint32_t)d[3] << 24;
}

/* One command frame: byte 0 the command, byte 1 a sub-command (1 read, 2 write) or index. */
static void command(uint64_t arg) {
    uint8_t c[8];
    for (int i = 0; i < 8; i++) c[i] = (arg >> (8 * i)) & 0xFF;
    int write = c[1] == 2;
    switch (c[0]) {
    case 3:
        memcpy(text + 4 * c[1], c + 3, 4);
        break;
    case 4:
        text[c[1]] = 0;
        event(0x40000040, c);
        at_command(text);
        return;
    case 6:
        if (write && get32(c + 2) > 14) { /* off the 0-14 list of baud codes: refused */
            c[1] = 0xFF;
            break;
        }
        if (write) baud = get32(c + 2);
        put32(c + 2, baud);
        break;
    case 7:
        if (write) mode = c[2];
        c[2] = mode;
        break;
    case 8:
        if (write) filter_count = c[2], filter_enable = c[3];
        c[2] = filter_count;
        c[3] = filter_enable;
        break;
    case 9:
        if (write) filter_words[c[2]] = get32(c + 3);
        put32(c + 3, filter_words[c[2]]);
        break;
    }
    event(0x40000040, c);
}

int canOpen(uint32_t index, uint32_t type, uint32_t txq, uint32_t rxq, uint32_t txto, uint32_t rxto, uint32_t *handle) {
    *handle = 1;
    tx_size = txq;
    ev_head = ev_tail = fr_head = fr_tail = 0;
    strcpy(name, "CANBlue");
    strcpy(pswd, "1234");
    baud = 3;
    mode = filter_count = filter_enable = 0;
    memset(filter_words, 0, sizeof filter_words);
    return strcmp(board_id(), "none") ? 0 : 1;
}

int canIoctl(uint32_t handle, uint32_t channel, uint32_t cmd, uint64_t *arg) {
    if (cmd == 0x22)
        *arg = hdsn();
    else if (cmd == 0x40000040)
        command(*arg);
    return 0;
}

int canStatus(uint32_t handle, uint32_t channel, status_t *st) {
    memset(st, 0, sizeof *st);
    st->boardstatus = 1;
    strncpy((char *)st->boardid, board_id(), sizeof st->boardid);
    return 0;
}

int canReadEvent(uint32_t handle, uint32_t channel, evmsg_t *msg, uint32_t *len, void *overlapped) {
    *len = 0;
    if (ev_tail != ev_head) {
        *msg = events[ev_tail++ % QUEUE];
        *len = 1;
    }
    return 0;
}

int canReadT(uint32_t handle, uint32_t channel, cmsg_t *msg, uint32_t *len, void *overlapped) {
    *len = 0;
    if (fr_tail != fr_head) {
        *msg = frames[fr_tail++ % QUEUE];
        *len = 1;
    }
    return 0;
}

int canSend(uint32_t handle, uint32_t channel, const cmsg_t *msg, uint32_t *len) {
    if (fr_head - fr_tail + *len > tx_size)
        return 1; /* transmit queue full */
    for (uint32_t i = 0; i < *len; i++)
        frames[fr_head++ % QUEUE] = msg[i];
    return 0;
}

int canSetBaudrate(uint32_t handle, uint32_t channel, uint32_t baud_code) {
    return 0;
}
