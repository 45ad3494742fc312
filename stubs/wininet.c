/* Stand-in for the Windows DLL wininet.dll, of which src/API.vb calls only
 * InternetCheckConnectionA. Built as libwininet.so, which Mono loads for "wininet.dll".
 * It answers whether a TCP connection to the url's host and port can be made
 * (443 for https, 80 for http, or the port the url gives). */
#include <netdb.h>
#include <stdio.h>
#include <string.h>
#include <unistd.h>
#include <sys/socket.h>

int InternetCheckConnectionA(const char *url, unsigned int flags, unsigned int reserved)
{
    char host[256] = "", port[8] = "80";
    const char *p = strstr(url, "://");
    if (p == NULL)
        return 0;
    if (strncmp(url, "https", 5) == 0)
        strcpy(port, "443");
    p += 3;
    size_t n = strcspn(p, ":/?#");
    if (n == 0 || n >= sizeof host)
        return 0;
    memcpy(host, p, n);
    if (p[n] == ':')
        snprintf(port, sizeof port, "%.*s", (int)strcspn(p + n + 1, "/?#"), p + n + 1);

    struct addrinfo hints = {0}, *res, *ai;
    hints.ai_socktype = SOCK_STREAM;
    if (getaddrinfo(host, port, &hints, &res) != 0)
        return 0;
    int ok = 0;
    for (ai = res; ai != NULL && !ok; ai = ai->ai_next) {
        int s = socket(ai->ai_family, ai->ai_socktype, ai->ai_protocol);
        if (s < 0)
            continue;
        ok = connect(s, ai->ai_addr, ai->ai_addrlen) == 0;
        close(s);
    }
    freeaddrinfo(res);
    return ok;
}
