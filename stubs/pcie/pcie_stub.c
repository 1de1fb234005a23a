/*
 * pcie_stub.c - stand-in for the PCIe capture card's transfer DLL
 * ("PCIeTransfer_x64.dll"), which this machine lacks.  It writes a test
 * pattern (counting 32-bit little-endian words) instead of captured IQ data,
 * paced like a real stream, so the VB program can run under Mono on Linux.
 *
 * Build (Mono finds it by this name when it sits beside the .exe):
 *   gcc -shared -fPIC -O2 -o <dir>/PCIeTransfer_x64.dll stubs/pcie/pcie_stub.c -lpthread -ldl
 *
 * Exports (cdecl): RunStream, StopStream, TransferringData, PCI_Status.
 * Transfer errors (failed/short writes, failed close) are logged as
 * "%.6f\n" seconds-from-start lines in ErrorList.txt beside this library.
 */
#define _GNU_SOURCE
#include <ctype.h>
#include <dlfcn.h>
#include <errno.h>
#include <stdatomic.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <time.h>

enum { QPCIe_SUCCESS = 0, QPCIe_FAILURE = 1, QPCIe_INVALID_PARAMETER = 2,
       QPCIe_TRANSFER_ERROR = 10 };

#define PACKET_BYTES 4194304u
#define SLICE_NS     10000000L   /* pacing sleep slice: 10 ms */

static atomic_int stop_flag;
static atomic_int transferring;

static double now_s(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec + ts.tv_nsec / 1e9;
}

/* Append the error offset to ErrorList.txt in the directory of this library. */
static void log_error(double offset)
{
    Dl_info info;
    char path[4096] = "ErrorList.txt";
    if (dladdr((void *)log_error, &info) && info.dli_fname) {
        const char *slash = strrchr(info.dli_fname, '/');
        if (slash)
            snprintf(path, sizeof path, "%.*s/ErrorList.txt",
                     (int)(slash - info.dli_fname), info.dli_fname);
    }
    FILE *e = fopen(path, "a");
    if (e) { fprintf(e, "%.6f\n", offset); fclose(e); }
}

/* Read a decimal integer followed by exactly one space. */
static int read_int(const char **p, long *out)
{
    char *end;
    if (!isdigit((unsigned char)**p) && **p != '-' && **p != '+') return 0;
    errno = 0;
    *out = strtol(*p, &end, 10);
    if (end == *p || errno || *end != ' ') return 0;
    *p = end + 1;
    return 1;
}

unsigned int RunStream(const char *args)
{
    long count, interleave, speed;
    int stop_on_error;
    const char *p = args;
    if (!p || !read_int(&p, &count) || !read_int(&p, &interleave) ||
        !read_int(&p, &speed) || count < 0 || speed < 0)
        return QPCIe_INVALID_PARAMETER;
    (void)interleave;                       /* no effect on the test pattern */
    size_t n = strcspn(p, " ");
    if (p[n] != ' ') return QPCIe_INVALID_PARAMETER;
    if ((n == 1 && *p == '1') || (n == 4 && !strncasecmp(p, "True", 4))) stop_on_error = 1;
    else if ((n == 1 && *p == '0') || (n == 5 && !strncasecmp(p, "False", 5))) stop_on_error = 0;
    else return QPCIe_INVALID_PARAMETER;
    p += n + 1;
    if (!*p) return QPCIe_INVALID_PARAMETER;

    char *name = strdup(p);
    if (!name) return QPCIe_FAILURE;
    for (char *c = name; *c; c++) if (*c == '\\') *c = '/';
    unsigned char *buf = malloc(PACKET_BYTES);
    FILE *f = buf ? fopen(name, "wb") : NULL;
    free(name);
    if (!f) { free(buf); return QPCIe_FAILURE; }
    setvbuf(f, NULL, _IONBF, 0);            /* size grows visibly while running */

    atomic_store(&stop_flag, 0);
    atomic_store(&transferring, 1);
    double rate = (speed > 0 ? speed : 64) * 1e6, start = now_s();
    unsigned int word = 0, result = QPCIe_SUCCESS;
    unsigned long long bytes = 0;
    for (long k = 0; (count == 0 || k < count) && !atomic_load(&stop_flag); k++) {
        for (size_t i = 0; i < PACKET_BYTES; i += 4, word++) {
            buf[i] = word & 0xff; buf[i + 1] = (word >> 8) & 0xff;
            buf[i + 2] = (word >> 16) & 0xff; buf[i + 3] = word >> 24;
        }
        if (fwrite(buf, 1, PACKET_BYTES, f) != PACKET_BYTES) {
            log_error(now_s() - start);
            clearerr(f);
            if (stop_on_error) { result = QPCIe_TRANSFER_ERROR; break; }
        }
        bytes += PACKET_BYTES;
        /* Pace: sleep in short slices until elapsed ~= bytes / rate. */
        for (;;) {
            double left = start + bytes / rate - now_s();
            if (left <= 0 || atomic_load(&stop_flag)) break;
            struct timespec ts = { 0, left * 1e9 < SLICE_NS ? (long)(left * 1e9) : SLICE_NS };
            nanosleep(&ts, NULL);
        }
    }
    if (fclose(f) != 0) {
        log_error(now_s() - start);
        if (stop_on_error) result = QPCIe_TRANSFER_ERROR;
    }
    free(buf);
    atomic_store(&transferring, 0);
    return result;
}

void StopStream(void)
{
    atomic_store(&stop_flag, 1);
}

int TransferringData(void)
{
    return atomic_load(&transferring) != 0;
}

float PCI_Status(void)
{
    const char *s = getenv("PCIE_LINK_SPEED");
    return s && *s ? strtof(s, NULL) : 8.0f;
}
