/* Stand-in for clp.dll, the native licensing library that 001_ClpLicensing calls (Clp class).
 * It plays a licence server that always refuses: a session opens and ends, clpCheck reports an
 * error, and the check code it returns decodes (after LicensingCls takes the challenge's offset
 * away) to CLPC_NO, "no licence". */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

#define CLPE_NOT_LICENSED 0x0101
#define CLPC_NO 0x00

typedef int (*UserDialog)(int hclp, int param, int dialog);
typedef int (*CnxeCallback)(int hclp, int param, int errorCode, int checkCode, int grace, int graceUnit);

static int next_handle = 0;
static int open_handle[64];

static int is_open(int h) { return h > 0 && h < 64 && open_handle[h]; }

/* The offset that the caller takes away from the check code: the first tempered value of a
 * 25-register generator seeded with the challenge (the generator LicensingCls runs itself). */
static uint32_t challenge_offset(uint32_t challenge)
{
    uint32_t first = challenge | 1;
    first ^= (first << 7) & 0x2b5b2500u;
    first ^= (first << 15) & 0xdb8b0000u;
    first ^= first >> 16;
    return first;
}

int clpInit(const char *lang, const char *compName, const char **clpapp)
{
    (void)lang; (void)compName;
    if (clpapp == NULL || clpapp[0] == NULL) return 0;   /* no licensing data: no session */
    next_handle = next_handle % 63 + 1;
    open_handle[next_handle] = 1;
    return next_handle;
}

void clpAddParam(int hclp, int url, const char *param, const char *value)
{
    (void)hclp; (void)url; (void)param; (void)value;
}

void clpSetCnxeCallback(int hclp, CnxeCallback cb, int param)
{
    (void)hclp; (void)cb; (void)param;
}

int clpCheck(int hclp, UserDialog dialog, int param, uint32_t challenge)
{
    (void)hclp; (void)dialog; (void)param; (void)challenge;
    return CLPE_NOT_LICENSED;
}

uint32_t clpCheckCode_r(int hclp, uint32_t challenge)
{
    (void)hclp;
    return CLPC_NO + challenge_offset(challenge);
}

char *clpGetDebugErrStr(int hclp)
{
    /* the caller's marshaller frees the returned string */
    return strdup(is_open(hclp) ? "licence refused" : "no licensing session");
}

void clpEnd(int hclp)
{
    if (is_open(hclp)) open_handle[hclp] = 0;
}
