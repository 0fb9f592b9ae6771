/* Stand-in for the USB-to-I2C converter and its native library USBIICMS.dll, which can't be had
 * here. The converters, their I2C buses and their memories live in this process's memory, so each
 * call of the form does the plain work of a converter. It also stands in for kernel32's
 * RtlMoveMemory (mapped to this library in src/App.config).
 * Settings, read from the environment:
 *   USBIICMS_DEVICES  how many converters are attached (default 1)
 *   USBIICMS_SLAVES   the slave addresses present on each bus, 8-bit hex (default "40")
 *   USBIICMS_EVENTS   a file or FIFO of outside events, one a line, read on the library's thread:
 *                     "irq 0" / "irq 1" (the level on the IRQ input), "write AA HHHH..." (an
 *                     outside master writes the hex bytes to address AA) */
#define _GNU_SOURCE
#include <ctype.h>
#include <pthread.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/mman.h>
#include <unistd.h>

enum { RET_OK, ERR_NOT_OPEN, ERR_INDEX, ERR_NACK, ERR_PARAM, ERR_RANGE };
#define MAX_DEVICES 8
#define BUF_SIZE 4096
#define MEM_SIZE 0x1000
#define PCLK 14745600u /* the converter's clock; SCL is PCLK / (SCLH + SCLL), each 4 to 65535 */

typedef void (*irq_callback)(void);
typedef void (*slave_callback)(uint32_t data, uint16_t size);

typedef struct { uint8_t mode, addr, irqmode; uint32_t divider; } settings;
typedef struct {
    settings now, saved;
    uint8_t irqlevel, slvevent, slvbuf[BUF_SIZE], mem[MEM_SIZE];
    uint16_t slvlen, buslen[128];
    uint8_t bus[128][BUF_SIZE];
} device;

static const settings defaults = { 1, 0xFE, 0, (PCLK + 50000) / 100000 };
static device devices[MAX_DEVICES];
static int current = -1, ready, reading;
static irq_callback on_irq;
static slave_callback on_slave;
static uint8_t *slave_data;
static uint16_t slave_size;

static device *opened(void) { return current < 0 ? NULL : &devices[current]; }
#define NEED_OPEN device *d = opened(); if (!d) return ERR_NOT_OPEN

static int attached(void)
{
    const char *s = getenv("USBIICMS_DEVICES");
    int n = s ? atoi(s) : 1;
    return n < 0 ? 0 : n > MAX_DEVICES ? MAX_DEVICES : n;
}

static int present(uint8_t addr)
{
    const char *s = getenv("USBIICMS_SLAVES");
    char *end;
    for (s = s ? s : "40"; *s; s = end) {
        end = (char *)s + 1;
        if (isxdigit((unsigned char)*s) && strtoul(s, &end, 16) >> 1 == addr >> 1u) return 1;
    }
    return 0;
}

/* SlaveCallBack takes the data's address as a 32-bit UInteger, so it must lie below 4 GiB. */
static uint8_t *low_buffer(void)
{
    int flags = MAP_PRIVATE | MAP_ANONYMOUS;
#ifdef MAP_32BIT
    flags |= MAP_32BIT;
#endif
    uint8_t *p = mmap((void *)0x10000000, BUF_SIZE, PROT_READ | PROT_WRITE, flags, -1, 0);
    return p == MAP_FAILED || (uintptr_t)p + BUF_SIZE > 0xFFFFFFFFu ? NULL : p;
}

static void *call_irq(void *unused) { on_irq(); return NULL; }
static void *call_slave(void *unused) { on_slave((uint32_t)(uintptr_t)slave_data, slave_size); return NULL; }

/* Each callback runs on a thread that ends with it: Mono keeps a thread that has run managed code
 * as a foreground thread, and would wait for the reader at exit. */
static void call_on_own_thread(void *(*call)(void *))
{
    pthread_t thread;
    if (!pthread_create(&thread, NULL, call, NULL)) pthread_join(thread, NULL);
}

static void *read_events(void *path)
{
    static char line[2 * BUF_SIZE + 64];
    FILE *f = fopen(path, "r");
    unsigned value;
    int pos, len;
    for (slave_data = low_buffer(); f && slave_data;) {
        if (!fgets(line, sizeof line, f)) {
            clearerr(f);
            usleep(20000);
            continue;
        }
        device *d = opened();
        if (!d) continue;
        if (sscanf(line, "irq %u", &value) == 1) {
            value = value != 0;
            int edge = value != d->irqlevel && d->now.irqmode == (value ? 2 : 1);
            d->irqlevel = value;
            if (edge) call_on_own_thread(call_irq);
        } else if (sscanf(line, "write %x %n", &value, &pos) == 1) {
            for (slave_size = 0; slave_size < BUF_SIZE; slave_size++, pos += len)
                if (sscanf(line + pos, "%2hhx%n", &slave_data[slave_size], &len) != 1) break;
            if (d->now.mode == 2 && (value == (d->now.addr & 0xFEu) || (value == 0 && d->now.addr & 1)))
                call_on_own_thread(call_slave);
        }
    }
    return NULL;
}

void RtlMoveMemory(void *destination, uint32_t source, int length)
{
    memmove(destination, (void *)(uintptr_t)source, length);
}

uint32_t initusbiic(irq_callback irq, slave_callback slave, const char *id)
{
    const char *events = getenv("USBIICMS_EVENTS");
    uint32_t msg = 0;
    pthread_t thread;
    if (!irq || !slave || !id || !*id) return 0;
    if (!ready) {
        for (int i = 0; i < MAX_DEVICES; i++) devices[i].now = devices[i].saved = defaults;
        ready = 1;
    }
    if (events && !reading) {
        if (pthread_create(&thread, NULL, read_events, strdup(events))) return 0;
        reading = 1;
    }
    on_irq = irq;
    on_slave = slave;
    current = -1;
    while (*id) msg = (msg * 31 + (uint8_t)*id++) & 0x3FFF;
    return 0xC000 + msg; /* a private message number made from the ID string */
}

char *geterrorstring(uint32_t err)
{
    static const char *texts[] = { "OK", "NO DEVICE OPEN", "INVALID DEVICE INDEX", "SLAVE NACK",
                                   "INVALID PARAMETER", "ADDRESS OUT OF RANGE" };
    return strdup(err < sizeof texts / sizeof *texts ? texts[err] : "UNKNOWN ERROR");
}

int enumdevices(void) { return attached(); }

char *getproductname(int index)
{
    return strdup(index >= 0 && index < attached() ? "USB-I2C converter stand-in" : "");
}

char *getserialnumber(int index)
{
    char serial[16] = "";
    if (index >= 0 && index < attached()) snprintf(serial, sizeof serial, "SN%06d", index + 1);
    return strdup(serial);
}

uint32_t opendevicebyindex(int index)
{
    if (index < 0 || index >= attached()) return ERR_INDEX;
    current = index;
    return RET_OK;
}

int currentdeviceindex(void) { return current; }

uint32_t writei2c(uint8_t addr, const uint8_t *data, uint16_t size, uint16_t *status, uint32_t timeout)
{
    NEED_OPEN;
    *status = present(addr) ? 0 : 0x20;
    if (*status) return ERR_NACK;
    if (size > BUF_SIZE) return ERR_PARAM;
    memcpy(d->bus[addr >> 1], data, size);
    d->buslen[addr >> 1] = size;
    return RET_OK;
}

uint32_t readi2c(uint8_t addr, uint8_t *data, uint16_t *size, uint16_t *status, uint32_t timeout)
{
    NEED_OPEN;
    *status = present(addr) ? 0 : 0x48;
    if (*status) return ERR_NACK;
    if (*size > d->buslen[addr >> 1]) *size = d->buslen[addr >> 1];
    memcpy(data, d->bus[addr >> 1], *size);
    return RET_OK;
}

uint32_t chkslvaddr(uint8_t addr, uint8_t *connected, uint32_t timeout)
{
    NEED_OPEN;
    *connected = present(addr);
    return RET_OK;
}

uint32_t scani2c(uint8_t *found, uint8_t *count, uint32_t timeout)
{
    NEED_OPEN;
    *count = 0;
    for (int addr = 0; addr < 256; addr += 2)
        if (present(addr)) found[(*count)++] = addr;
    return RET_OK;
}

uint32_t setscl(uint32_t freq, uint32_t timeout)
{
    NEED_OPEN;
    uint32_t divider = freq ? (PCLK + freq / 2) / freq : 0; /* the nearest frequency it can make */
    if (divider < 8 || divider > 131070) return ERR_PARAM;
    d->now.divider = divider;
    return RET_OK;
}

uint32_t getscl(uint32_t *freq, uint32_t timeout)
{
    NEED_OPEN;
    *freq = (PCLK + d->now.divider / 2) / d->now.divider;
    return RET_OK;
}

uint32_t resetirq(uint8_t *mode, uint32_t timeout)
{
    NEED_OPEN;
    if (*mode > 2) return ERR_PARAM;
    d->now.irqmode = *mode;
    return RET_OK;
}

/* Mode 1 is master and 2 slave; 0 only hands the current mode and address back. */
uint32_t setmode(uint8_t *mode, uint8_t *addr, uint32_t timeout)
{
    NEED_OPEN;
    if (*mode > 2) return ERR_PARAM;
    if (*mode) {
        d->now.mode = *mode;
        d->now.addr = *addr;
    }
    *mode = d->now.mode;
    *addr = d->now.addr;
    return RET_OK;
}

uint32_t seti2cslvaddr(uint8_t *addr, uint32_t timeout)
{
    NEED_OPEN;
    d->now.addr = *addr;
    return RET_OK;
}

uint32_t writei2cslavebuf(const uint8_t *data, uint16_t size, uint8_t event, uint32_t timeout)
{
    NEED_OPEN;
    if (size > BUF_SIZE) return ERR_PARAM;
    memcpy(d->slvbuf, data, size);
    d->slvlen = size;
    d->slvevent = event;
    return RET_OK;
}

uint32_t savesettings(uint32_t timeout)
{
    NEED_OPEN;
    d->saved = d->now;
    return RET_OK;
}

uint32_t resetsettings(uint32_t timeout)
{
    NEED_OPEN;
    d->now = d->saved;
    return RET_OK;
}

static uint32_t memaccess(uint32_t addr, uint8_t *bytes, uint32_t size, int write)
{
    NEED_OPEN;
    if (addr > MEM_SIZE || size > MEM_SIZE - addr) return ERR_RANGE;
    memcpy(write ? d->mem + addr : bytes, write ? bytes : d->mem + addr, size);
    return RET_OK;
}

/* Words in the converter's memory are little-endian. */
static uint32_t memwrvalue(uint32_t addr, uint32_t value, int size)
{
    uint8_t bytes[4];
    for (int i = 0; i < size; i++) bytes[i] = value >> 8 * i;
    return memaccess(addr, bytes, size, 1);
}

static uint32_t memrdvalue(uint32_t addr, uint32_t *value, int size)
{
    uint8_t bytes[4];
    uint32_t ret = memaccess(addr, bytes, size, 0);
    if (ret == RET_OK)
        for (*value = 0; size--;) *value = *value << 8 | bytes[size];
    return ret;
}

uint32_t memwr8bit(uint32_t addr, uint8_t value, uint32_t timeout) { return memwrvalue(addr, value, 1); }
uint32_t memwr16bit(uint32_t addr, uint32_t value, uint32_t timeout) { return memwrvalue(addr, value, 2); }
uint32_t memwr32bit(uint32_t addr, uint32_t value, uint32_t timeout) { return memwrvalue(addr, value, 4); }
uint32_t memrd16bit(uint32_t addr, uint32_t *value, uint32_t timeout) { return memrdvalue(addr, value, 2); }
uint32_t memrd32bit(uint32_t addr, uint32_t *value, uint32_t timeout) { return memrdvalue(addr, value, 4); }

uint32_t memrd8bit(uint32_t addr, uint8_t *value, uint32_t timeout)
{
    uint32_t word = 0, ret = memrdvalue(addr, &word, 1);
    *value = word;
    return ret;
}

uint32_t memwrblock(uint32_t addr, uint8_t *data, uint32_t size, uint32_t timeout)
{
    return memaccess(addr, data, size, 1);
}

uint32_t memrdblock(uint32_t addr, uint8_t *data, uint32_t *size, uint32_t timeout)
{
    return memaccess(addr, data, *size, 0);
}
