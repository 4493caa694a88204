/* Stand-in for Windows' iphlpapi.dll, which this machine does not have.
 * GetTcpStatistics and GetUdpStatistics read this machine's MIB-II counters from /proc/net.
 * The Pf* functions keep a real table of packet-filter interfaces, each with its bound address and
 * its set of global filters; they filter no packets, as the kernel's packet filter is not rebuilt. */
#include <arpa/inet.h>
#include <ifaddrs.h>
#include <netinet/in.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>

#define NO_ERROR 0
#define ERROR_INVALID_HANDLE 6
#define ERROR_INVALID_PARAMETER 87
#define ERROR_NOT_FOUND 1168
#define ERROR_NOT_ENOUGH_MEMORY 8

typedef uint32_t DWORD;

typedef struct {
    DWORD dwRtoAlgorithm, dwRtoMin, dwRtoMax, dwMaxConn, dwActiveOpens, dwPassiveOpens,
          dwAttemptFails, dwEstabResets, dwCurrEstab, dwInSegs, dwOutSegs, dwRetransSegs,
          dwInErrs, dwOutRsts, dwNumConns;
} MIB_TCPSTATS;

typedef struct {
    DWORD dwInDatagrams, dwNoPorts, dwInErrors, dwOutDatagrams, dwNumAddrs;
} MIB_UDPSTATS;

/* Reads the values line that follows the header line of `proto` in /proc/net/snmp. */
static int read_snmp(const char *proto, DWORD *values, int count)
{
    char line[1024], prefix[32];
    int seen = 0, filled = 0;
    FILE *f = fopen("/proc/net/snmp", "r");
    if (!f)
        return -1;
    snprintf(prefix, sizeof prefix, "%s:", proto);
    while (fgets(line, sizeof line, f)) {
        if (strncmp(line, prefix, strlen(prefix)) != 0 || ++seen < 2)
            continue;
        char *p = line + strlen(prefix);
        long long v;
        int n;
        while (filled < count && sscanf(p, "%lld%n", &v, &n) == 1) {
            values[filled++] = (DWORD)v;
            p += n;
        }
        break;
    }
    fclose(f);
    return filled == count ? 0 : -1;
}

/* Counts the entries of a socket table in /proc/net (every line after the header). */
static DWORD count_sockets(const char *table)
{
    char path[64], line[512];
    DWORD lines = 0;
    snprintf(path, sizeof path, "/proc/net/%s", table);
    FILE *f = fopen(path, "r");
    if (!f)
        return 0;
    while (fgets(line, sizeof line, f))
        lines++;
    fclose(f);
    return lines > 0 ? lines - 1 : 0;
}

DWORD GetTcpStatistics(MIB_TCPSTATS *stats)
{
    if (!stats)
        return ERROR_INVALID_PARAMETER;
    if (read_snmp("Tcp", &stats->dwRtoAlgorithm, 14) != 0)
        return ERROR_NOT_FOUND;
    stats->dwNumConns = count_sockets("tcp") + count_sockets("tcp6");
    return NO_ERROR;
}

DWORD GetUdpStatistics(MIB_UDPSTATS *stats)
{
    if (!stats)
        return ERROR_INVALID_PARAMETER;
    if (read_snmp("Udp", &stats->dwInDatagrams, 4) != 0)
        return ERROR_NOT_FOUND;
    stats->dwNumAddrs = count_sockets("udp") + count_sockets("udp6");
    return NO_ERROR;
}

/* Packet-filter interfaces. A handle is the slot number plus one. */
#define MAX_INTERFACES 256
#define MAX_GLOBAL_FILTERS 32
#define PF_IPV4 0

static struct {
    int in_use, bound;
    unsigned char address[4];
    unsigned char filters[MAX_GLOBAL_FILTERS];
} interfaces[MAX_INTERFACES];

static int slot_of(void *handle)
{
    uintptr_t slot = (uintptr_t)handle;
    if (slot < 1 || slot > MAX_INTERFACES || !interfaces[slot - 1].in_use)
        return -1;
    return (int)slot - 1;
}

static int is_local_ipv4(const unsigned char *address)
{
    struct ifaddrs *list, *ifa;
    int found = 0;
    if (getifaddrs(&list) != 0)
        return 0;
    for (ifa = list; ifa && !found; ifa = ifa->ifa_next)
        if (ifa->ifa_addr && ifa->ifa_addr->sa_family == AF_INET)
            found = memcmp(&((struct sockaddr_in *)ifa->ifa_addr)->sin_addr, address, 4) == 0;
    freeifaddrs(list);
    return found;
}

DWORD PfCreateInterface(DWORD name, int inAction, int outAction, int useLog, int mustBeUnique, void **handle)
{
    (void)name; (void)inAction; (void)outAction; (void)useLog; (void)mustBeUnique;
    if (!handle)
        return ERROR_INVALID_PARAMETER;
    for (int i = 0; i < MAX_INTERFACES; i++) {
        if (!interfaces[i].in_use) {
            memset(&interfaces[i], 0, sizeof interfaces[i]);
            interfaces[i].in_use = 1;
            *handle = (void *)(uintptr_t)(i + 1);
            return NO_ERROR;
        }
    }
    return ERROR_NOT_ENOUGH_MEMORY;
}

DWORD PfBindInterfaceToIPAddress(void *handle, int addressType, unsigned char *address)
{
    int slot = slot_of(handle);
    if (slot < 0)
        return ERROR_INVALID_HANDLE;
    if (addressType != PF_IPV4 || !address || interfaces[slot].bound || !is_local_ipv4(address))
        return ERROR_INVALID_PARAMETER;
    memcpy(interfaces[slot].address, address, 4);
    interfaces[slot].bound = 1;
    return NO_ERROR;
}

DWORD PfUnBindInterface(void *handle)
{
    int slot = slot_of(handle);
    if (slot < 0)
        return ERROR_INVALID_HANDLE;
    if (!interfaces[slot].bound)
        return ERROR_INVALID_PARAMETER;
    interfaces[slot].bound = 0;
    return NO_ERROR;
}

DWORD PfDeleteInterface(void *handle)
{
    int slot = slot_of(handle);
    if (slot < 0)
        return ERROR_INVALID_HANDLE;
    interfaces[slot].in_use = 0;
    return NO_ERROR;
}

DWORD PfAddGlobalFilterToInterface(void *handle, int filter)
{
    int slot = slot_of(handle);
    if (slot < 0)
        return ERROR_INVALID_HANDLE;
    if (filter < 0 || filter >= MAX_GLOBAL_FILTERS)
        return ERROR_INVALID_PARAMETER;
    interfaces[slot].filters[filter] = 1;
    return NO_ERROR;
}

DWORD PfRemoveGlobalFilterFromInterface(void *handle, int filter)
{
    int slot = slot_of(handle);
    if (slot < 0)
        return ERROR_INVALID_HANDLE;
    if (filter < 0 || filter >= MAX_GLOBAL_FILTERS || !interfaces[slot].filters[filter])
        return ERROR_NOT_FOUND;
    interfaces[slot].filters[filter] = 0;
    return NO_ERROR;
}
