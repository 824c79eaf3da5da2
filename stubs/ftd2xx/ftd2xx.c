/* Stand-in for the ftd2xx.dll driver (built as libftd2xx.so for Mono): one DC590 board with an
   OBDEREN6952 attached, answering its command lines from a register file. */
#include <stdint.h>
#include <stdio.h>
#include <string.h>

#define SN "DEV00001"
static uint8_t reg[128] = {[0] = 0x15, [7] = 1, [9] = 1, [56] = 2}; /* locked status, RD 1, ND 1, PART 2 */
static char q[1024], ln[256];
static int qn, lnn;

static void put(const char *s) { int n = strlen(s); if (qn + n <= (int)sizeof q) memcpy(q + qn, s, n), qn += n; }
static int ro(int r) { return r == 0 || r == 56 || r >= 115; }
static int next(int r) { return r == 56 ? 0 : (r + 1) & 127; }

static void run(const char *s) /* one command line: i, I, or x/S/R/X transactions; others answer nothing */
{
    char h[64]; unsigned v; int p = 0, a = 0, rd = 0;
    if (*s == 'i') put("STAND-IN,USB-SPI,FW1,HW1,0001,DC590,register-file board\n");
    else if (*s == 'I') sprintf(h, "OBDEREN695%d,stand-in board EEPROM identification,REV%d\n", reg[56] & 15, reg[56] >> 4), put(h);
    else for (; *s; s++)
        if (*s == 'x') a = 1;
        else if (*s == 'S' && sscanf(s + 1, "%2x", &v) == 1) {
            s += 2;
            if (a) p = v >> 1, rd = v & 1, a = 0;
            else if (!rd) { if (!ro(p)) reg[p] = v; p = next(p); }
        } else if (*s == 'R') sprintf(h, "%02X", reg[p]), put(h), p = next(p);
}

int32_t FT_ListDevices(void *a1, void *a2, uint32_t flags)
{
    if (flags & 0x80000000u) *(int32_t *)a1 = 1;
    else strcpy(a2, flags & 2 ? "USB <-> Serial" : SN);
    return 0;
}
int32_t FT_OpenEx(char *serial, int32_t flags, int32_t *h) { if (strcmp(serial, SN)) return 2; *h = 1; return 0; }
int32_t FT_Close(int32_t h) { return 0; }
int32_t FT_Purge(int32_t h, int32_t mask) { qn = lnn = 0; return 0; }
int32_t FT_SetTimeouts(int32_t h, int32_t rt, int32_t wt) { return 0; }
int32_t FT_SetBaudRate(int32_t h, int32_t baud) { return 0; }
int32_t FT_SetDataCharacteristics(int32_t h, uint8_t bits, uint8_t stop, uint8_t par) { return 0; }
int32_t FT_SetFlowControl(int32_t h, int32_t flow, uint8_t xon, uint8_t xoff) { return 0; }
int32_t FT_GetQueueStatus(int32_t h, int32_t *rx) { *rx = qn; return 0; }
int32_t FT_Write(int32_t h, char *buf, int32_t n, int32_t *written)
{
    for (int i = 0; i < n; i++)
        if (buf[i] == '\r') ln[lnn] = 0, run(ln), lnn = 0;
        else if (lnn < (int)sizeof ln - 1) ln[lnn++] = buf[i];
    *written = n;
    return 0;
}
int32_t FT_Read(int32_t h, char *buf, int32_t n, int32_t *got)
{
    if (n > qn) n = qn;
    memcpy(buf, q, n), memmove(q, q + n, qn -= n);
    *got = n;
    return 0;
}
