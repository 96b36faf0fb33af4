/* Stand-in for the USB2817 card's driver, for machines without the card: one card (device 0)
   whose sixteen DI lines read back the sixteen DO lines last set, as with a loopback cable
   (all 0 before any set). */
#include <string.h>

#define LINES 16

static unsigned char loopback[LINES];

void *USB2817_CreateDevice(int id) { return id == 0 ? (void *)loopback : (void *)-1; }

int USB2817_SetDeviceDO(void *h, const unsigned char *levels)
{
    memcpy(loopback, levels, LINES);
    return 1;
}

int USB2817_GetDeviceDI(void *h, unsigned char *levels)
{
    memcpy(levels, loopback, LINES);
    return 1;
}

int USB2817_ReleaseDevice(void *h) { return 1; }
