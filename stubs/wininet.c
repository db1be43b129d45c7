/* Stand-in for the Windows wininet.dll function InternetCheckConnectionA, used by Check5 under
 * Mono on Linux. Really tries a TCP connection (3 s timeout) to the http_proxy/HTTP_PROXY host
 * when one is set, otherwise to the URL's host and port. Returns 1 when connected, 0 otherwise. */
#include <errno.h>
#include <fcntl.h>
#include <netdb.h>
#include <poll.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/socket.h>
#include <unistd.h>

/* Splits "scheme://[user@]host[:port][/path]" into host and port ("[v6]" hosts allowed). */
static int parse(const char *url, char *host, size_t hlen, char *port, size_t plen) {
    const char *p = strstr(url, "://");
    int https = p && strncasecmp(url, "https", 5) == 0;
    p = p ? p + 3 : url;
    size_t n = strcspn(p, "/?#");
    const char *at = memchr(p, '@', n);
    if (at) { n -= at + 1 - p; p = at + 1; }
    const char *end = p + n, *colon = NULL;
    if (*p == '[') {
        const char *rb = memchr(p, ']', n);
        if (!rb) return 0;
        snprintf(host, hlen, "%.*s", (int)(rb - p - 1), p + 1);
        if (rb + 1 < end && rb[1] == ':') colon = rb + 1;
    } else {
        colon = memchr(p, ':', n);
        snprintf(host, hlen, "%.*s", (int)((colon ? colon : end) - p), p);
    }
    if (colon && colon + 1 < end) snprintf(port, plen, "%.*s", (int)(end - colon - 1), colon + 1);
    else snprintf(port, plen, "%s", https ? "443" : "80");
    return *host != 0;
}

int InternetCheckConnectionA(const char *url, int flags, int reserved) {
    (void)flags; (void)reserved;
    const char *proxy = getenv("http_proxy");
    if (!proxy || !*proxy) proxy = getenv("HTTP_PROXY");
    const char *target = (proxy && *proxy) ? proxy : url;
    char host[256], port[16];
    if (!target || !parse(target, host, sizeof host, port, sizeof port)) return 0;
    struct addrinfo hints = { .ai_socktype = SOCK_STREAM }, *res, *ai;
    if (getaddrinfo(host, port, &hints, &res) != 0) return 0;
    int ok = 0;
    for (ai = res; ai && !ok; ai = ai->ai_next) {
        int s = socket(ai->ai_family, ai->ai_socktype, ai->ai_protocol);
        if (s < 0) continue;
        fcntl(s, F_SETFL, fcntl(s, F_GETFL) | O_NONBLOCK);
        if (connect(s, ai->ai_addr, ai->ai_addrlen) == 0) ok = 1;
        else if (errno == EINPROGRESS) {
            struct pollfd pfd = { .fd = s, .events = POLLOUT };
            int err = 0; socklen_t len = sizeof err;
            if (poll(&pfd, 1, 3000) == 1 && getsockopt(s, SOL_SOCKET, SO_ERROR, &err, &len) == 0 && err == 0) ok = 1;
        }
        close(s);
    }
    freeaddrinfo(res);
    return ok;
}
