/* Stand-in for the Windows DLL functions that CALVALIN declares; built as libiphlpapi.so,
 * libwsock32.so, libNETAPI32.so, libadvapi32.so and libkernel32.so (stubs/build.sh).
 * SendARP: the hardware address of an IPv4 address from this machine's own tables (its
 * interfaces, then the kernel's neighbour table); it sends nothing.
 * inet_addr: libc's.
 * Strings declared LPWStr come as UTF-16 (a Nothing as NULL); the other strings of the Declares
 * come as Mono marshals VB's ByVal String (VBByRefStr): 8-bit, even where the Declare says Unicode.
 * NetMessageBufferSend: the Messenger stand-in; appends the message to a file named after the
 * recipient in $CALVALIN_MESSENGER_DIR (default: the temp folder's calvalin-messenger).
 * CreateProcessWithLogonW / CloseHandle: the sign-in stand-in; no password store, the user must
 * exist here, and the command line is started through /bin/sh. */
#define _GNU_SOURCE
#include <arpa/inet.h>
#include <errno.h>
#include <ifaddrs.h>
#include <net/if.h>
#include <netpacket/packet.h>
#include <pwd.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <time.h>
#include <unistd.h>

#define ERROR_GEN_FAILURE 31
#define NERR_NameNotFound 2273
#define ERROR_LOGON_FAILURE 1326

/* The MAC of the interface named ifname, from the AF_PACKET entries. */
static int interface_mac(struct ifaddrs *all, const char *ifname, unsigned char *mac)
{
    for (struct ifaddrs *i = all; i; i = i->ifa_next)
        if (i->ifa_addr && i->ifa_addr->sa_family == AF_PACKET && strcmp(i->ifa_name, ifname) == 0) {
            struct sockaddr_ll *ll = (struct sockaddr_ll *)i->ifa_addr;
            memcpy(mac, ll->sll_addr, 6);
            return 1;
        }
    return 0;
}

int SendARP(int32_t dest, int32_t src, int64_t *mac_out, int32_t *len)
{
    unsigned char mac[8] = {0};
    int found = 0;
    struct ifaddrs *all;
    (void)src;
    if (getifaddrs(&all) == 0) {
        for (struct ifaddrs *i = all; i && !found; i = i->ifa_next)
            if (i->ifa_addr && i->ifa_addr->sa_family == AF_INET &&
                ((struct sockaddr_in *)i->ifa_addr)->sin_addr.s_addr == (uint32_t)dest)
                found = (i->ifa_flags & IFF_LOOPBACK) ? 1 : interface_mac(all, i->ifa_name, mac);
        freeifaddrs(all);
    }
    if (!found) {
        FILE *f = fopen("/proc/net/arp", "r");
        char line[256], ip[64], hw[64];
        unsigned flags;
        struct in_addr a;
        while (f && !found && fgets(line, sizeof line, f))
            if (sscanf(line, "%63s %*s %x %63s", ip, &flags, hw) == 3 && flags != 0 &&
                inet_aton(ip, &a) && a.s_addr == (uint32_t)dest)
                found = sscanf(hw, "%hhx:%hhx:%hhx:%hhx:%hhx:%hhx", &mac[0], &mac[1], &mac[2], &mac[3], &mac[4], &mac[5]) == 6;
        if (f) fclose(f);
    }
    if (!found) {
        *len = 0;
        return ERROR_GEN_FAILURE;
    }
    memcpy(mac_out, mac, 8);
    *len = 6;
    return 0;
}

/* A name resolves here when it is an address, this machine's name, or stands in /etc/hosts:
 * no name server is asked. */
static int resolves(const char *name)
{
    char host[256], line[512];
    struct in_addr a;
    int found = 0;
    if (!*name) return 0;
    if (inet_aton(name, &a)) return 1;
    if (gethostname(host, sizeof host) == 0 && strcasecmp(host, name) == 0) return 1;
    FILE *f = fopen("/etc/hosts", "r");
    while (f && !found && fgets(line, sizeof line, f)) {
        char *hash = strchr(line, '#');
        if (hash) *hash = 0;
        char *rest, *tok = strtok_r(line, " \t\r\n", &rest);
        while (tok && !found && (tok = strtok_r(NULL, " \t\r\n", &rest)))
            found = strcasecmp(tok, name) == 0;
    }
    if (f) fclose(f);
    return found;
}

/* The Messenger: the message, with sender and time, appended to the recipient's file. */
static int deliver(const char *to, const char *from, const char *text)
{
    char dir[1024], path[1200], when[64];
    const char *env = getenv("CALVALIN_MESSENGER_DIR");
    time_t now = time(NULL);
    if (!resolves(to)) return NERR_NameNotFound;
    snprintf(dir, sizeof dir, "%s", env && *env ? env : "/tmp/calvalin-messenger");
    mkdir(dir, 0777);
    snprintf(path, sizeof path, "%s/%s", dir, to);
    FILE *f = fopen(path, "a");
    if (!f) return errno;
    strftime(when, sizeof when, "%Y-%m-%d %H:%M:%S", localtime(&now));
    fprintf(f, "%s von/from %s: %s\n", when, from, text);
    fclose(f);
    return 0;
}

/* UTF-16 text of n units (n < 0: up to its 0) as a new UTF-8 string; NULL gives "". */
static char *utf8(const uint16_t *w, int n)
{
    if (n < 0)
        for (n = 0; w && w[n]; n++) {}
    char *out = malloc((size_t)n * 3 + 1), *o = out;
    for (int i = 0; w && i < n; i++) {
        uint32_t c = w[i];
        if (c >= 0xD800 && c < 0xDC00 && i + 1 < n && w[i + 1] >= 0xDC00 && w[i + 1] < 0xE000)
            c = 0x10000 + ((c - 0xD800) << 10) + (w[++i] - 0xDC00);
        if (c < 0x80) *o++ = (char)c;
        else if (c < 0x800) { *o++ = (char)(0xC0 | c >> 6); *o++ = (char)(0x80 | (c & 0x3F)); }
        else if (c < 0x10000) { *o++ = (char)(0xE0 | c >> 12); *o++ = (char)(0x80 | (c >> 6 & 0x3F)); *o++ = (char)(0x80 | (c & 0x3F)); }
        else { *o++ = (char)(0xF0 | c >> 18); *o++ = (char)(0x80 | (c >> 12 & 0x3F)); *o++ = (char)(0x80 | (c >> 6 & 0x3F)); *o++ = (char)(0x80 | (c & 0x3F)); }
    }
    *o = 0;
    return out;
}

/* buflen counts the bytes of the UTF-16 text, two a character. */
int NetMessageBufferSend(const uint16_t *server, const uint16_t *msgname, const uint16_t *fromname,
                         const uint16_t *buf, int32_t buflen)
{
    (void)server;
    char *to = utf8(msgname, -1), *from = utf8(fromname, -1), *text = utf8(buf, buflen / 2);
    int rc = deliver(to, from, text);
    free(to); free(from); free(text);
    return rc;
}

typedef struct { void *hProcess, *hThread; int32_t dwProcessId, dwThreadId; } PROCESS_INFORMATION;

int CreateProcessWithLogonW(const char *user, const char *domain, const char *password,
                            int32_t flags, const uint16_t *app, const char *cmd, int32_t creation,
                            int32_t env, const char *cwd, void *startup, PROCESS_INFORMATION *pi)
{
    (void)domain; (void)password; (void)flags; (void)app; (void)creation; (void)env; (void)startup;
    struct passwd *pw = getpwnam(user);
    if (!pw) {
        errno = ERROR_LOGON_FAILURE;
        return 0;
    }
    pid_t pid = fork();
    if (pid == 0) {
        if (chdir(cwd) != 0 && chdir(pw->pw_dir) != 0) { /* stays where it is */ }
        if (getuid() == 0 && (setgid(pw->pw_gid) != 0 || setuid(pw->pw_uid) != 0)) _exit(126);
        execl("/bin/sh", "sh", "-c", cmd, (char *)NULL);
        _exit(127);
    }
    if (pid < 0) return 0;
    pi->hProcess = (void *)(intptr_t)pid;
    pi->hThread = (void *)(intptr_t)pid;
    pi->dwProcessId = pid;
    pi->dwThreadId = pid;
    return 1;
}

int CloseHandle(void *handle)
{
    (void)handle;
    return 1;
}

#ifdef NET_MAIN
/* net.exe / Net.exe: `send NAME TEXT...` delivers as NetMessageBufferSend does and exits 0, 1 where
 * the text holds '/', 2 where NAME does not resolve; `session \\NAME /delete` exits 0 where NAME
 * resolves, else 2. */
int main(int argc, char **argv)
{
    if (argc >= 3 && strcasecmp(argv[1], "send") == 0) {
        char text[4096] = "";
        for (int i = 3; i < argc; i++) {
            if (strchr(argv[i], '/')) return 1;
            if (i > 3) strncat(text, " ", sizeof text - strlen(text) - 1);
            strncat(text, argv[i], sizeof text - strlen(text) - 1);
        }
        struct passwd *me = getpwuid(getuid());
        return deliver(argv[2], me ? me->pw_name : "", text) == 0 ? 0 : 2;
    }
    if (argc >= 3 && strcasecmp(argv[1], "session") == 0) {
        const char *name = argv[2];
        while (*name == '\\') name++;
        return resolves(name) ? 0 : 2;
    }
    fprintf(stderr, "usage: net send NAME TEXT | net session \\\\NAME /delete\n");
    return 1;
}
#endif
