/* STAND-IN for Windows' iphlpapi.dll: SendARP, looked up in the kernel's ARP table
 * (/proc/net/arp) rather than by sending a request. The address is in network byte order, as
 * Windows takes it. Found: the MAC bytes and their count are filled in and 0 comes back; not
 * found: 67 (ERROR_BAD_NET_NAME). */
#include <arpa/inet.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>

uint32_t SendARP(uint32_t dest, uint32_t src, unsigned char *mac, uint32_t *len)
{
    struct in_addr addr = { .s_addr = dest };
    char wanted[INET_ADDRSTRLEN], line[256], ip[64], hw[64];
    unsigned int type, flags, b[6];
    inet_ntop(AF_INET, &addr, wanted, sizeof wanted);
    FILE *f = fopen("/proc/net/arp", "r");
    if (!f) return 67;
    uint32_t result = 67;
    while (fgets(line, sizeof line, f)) {
        if (sscanf(line, "%63s 0x%x 0x%x %63s", ip, &type, &flags, hw) != 4) continue;
        if (strcmp(ip, wanted) != 0 || !(flags & 2)) continue; /* 2: ATF_COM, entry complete */
        if (sscanf(hw, "%x:%x:%x:%x:%x:%x", &b[0], &b[1], &b[2], &b[3], &b[4], &b[5]) != 6) continue;
        uint32_t n = *len < 6 ? *len : 6;
        for (uint32_t i = 0; i < n; i++) mac[i] = (unsigned char)b[i];
        *len = n;
        result = 0;
        break;
    }
    fclose(f);
    return result;
}
