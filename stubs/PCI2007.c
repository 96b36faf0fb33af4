/* Stand-in for the PCI2007 card's driver, for machines without the card: one card (device 0)
   with four DA channels and a 16384-sample FIFO on each, holding only the calls that src/Sys.vb
   makes. A started channel's FIFO drains at its timer's rate; what is written and started is
   reported on standard error. */
#include <stdio.h>
#include <string.h>
#include <time.h>
#include <unistd.h>

#define CHANNELS 4
#define FIFO_SIZE 16384

/* The layout of PCI2007_PARA_DA in src/PCI2007.vb. */
typedef struct {
    int bEnableTimer0, Frequency0, bEnableTimer1, Frequency1, TriggerSource, OutTriggerEdge,
        bClockOutput, bImmediateClkOut, ClockOutputNum;
} PCI2007_PARA_DA;

static struct {
    PCI2007_PARA_DA para;
    unsigned range[CHANNELS];
    struct {
        int clock_source, started;
        double level, since;
    } channel[CHANNELS];
} card;

static double seconds(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec + t.tv_nsec / 1e9;
}

static int rate(int ch)
{
    return card.channel[ch].clock_source == 1 ? card.para.Frequency1 : card.para.Frequency0;
}

/* The samples still queued on a channel now: a started channel loses them at its timer's rate. */
static double level(int ch)
{
    double now = seconds();
    if (card.channel[ch].started) {
        card.channel[ch].level -= rate(ch) * (now - card.channel[ch].since);
        if (card.channel[ch].level < 0)
            card.channel[ch].level = 0;
    }
    card.channel[ch].since = now;
    return card.channel[ch].level;
}

static int valid(int ch) { return ch >= 0 && ch < CHANNELS; }

void *PCI2007_CreateDevice(int id) { return id == 0 ? (void *)&card : (void *)-1; }

int PCI2007_ResetDeviceDA(void *h, const PCI2007_PARA_DA *para)
{
    card.para = *para;
    return 1;
}

int PCI2007_InitDeviceProDA(void *h, int clock_source, int ch)
{
    if (!valid(ch))
        return 0;
    card.channel[ch].clock_source = clock_source;
    card.channel[ch].started = 0;
    card.channel[ch].level = 0;
    return 1;
}

int PXI2007_SetOutputRangeDA(void *h, const unsigned *range)
{
    memcpy(card.range, range, sizeof card.range);
    return 1;
}

int PCI2007_WriteDeviceProDA(void *h, const int *buffer, unsigned n, int ch)
{
    int low = 0, high = 0;
    if (!valid(ch))
        return 0;
    for (unsigned i = 0; i < n; i++) {
        if (i == 0 || buffer[i] < low)
            low = buffer[i];
        if (i == 0 || buffer[i] > high)
            high = buffer[i];
    }
    card.channel[ch].level = level(ch) + n;
    fprintf(stderr, "PCI2007 DA%d range %u: %u samples written, %d to %d\n", ch, card.range[ch], n, low, high);
    return 1;
}

int PCI2007_StartDeviceProDA(void *h, int ch)
{
    if (!valid(ch))
        return 0;
    level(ch);
    card.channel[ch].started = 1;
    fprintf(stderr, "PCI2007 DA%d started at %d Hz\n", ch, rate(ch));
    return 1;
}

int PCI2007_GetDeviceStatusProDA(void *h, int *not_empty, int *half, int *overflow)
{
    for (int ch = 0; ch < CHANNELS; ch++) {
        double queued = level(ch);
        not_empty[ch] = queued > 0;
        half[ch] = queued <= FIFO_SIZE / 2;
        overflow[ch] = 0;
    }
    return 1;
}

int PCI2007_DelayTime(void *h, int ms)
{
    usleep(ms * 1000);
    return 1;
}

int PCI2007_ReleaseDeviceProDA(void *h, int ch)
{
    if (!valid(ch))
        return 0;
    card.channel[ch].started = 0;
    card.channel[ch].level = 0;
    return 1;
}

int PCI2007_ReleaseDevice(void *h)
{
    memset(&card, 0, sizeof card);
    return 1;
}
