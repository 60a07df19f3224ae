/* LD_PRELOAD shim that maps the host names listed in UCT_LOCAL_HOSTS (separated by spaces) to this
   machine (127.0.0.1), as a hosts-file entry would, so that the program's check that the vendor's
   site resolves reaches the local stand-in of the cloud service. Other names resolve as usual. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <netdb.h>
#include <stdlib.h>
#include <string.h>

static int is_local(const char *node)
{
    const char *names = getenv("UCT_LOCAL_HOSTS");
    size_t length = node ? strlen(node) : 0;
    while (names && length && *names) {
        names += strspn(names, " ");
        size_t word = strcspn(names, " ");
        if (word == length && strncasecmp(names, node, length) == 0) return 1;
        names += word;
    }
    return 0;
}

int getaddrinfo(const char *node, const char *service, const struct addrinfo *hints, struct addrinfo **res)
{
    static int (*real_getaddrinfo)(const char *, const char *, const struct addrinfo *, struct addrinfo **);
    if (!real_getaddrinfo) real_getaddrinfo = dlsym(RTLD_NEXT, "getaddrinfo");
    return real_getaddrinfo(is_local(node) ? "127.0.0.1" : node, service, hints, res);
}
