/* Stand-in for wininet.dll's InternetCheckConnectionA, loaded by Mono as libwininet.so: it connects
 * to the URL's host and port (80 where none is given) and answers whether it could. */
#include <netdb.h>
#include <stdio.h>
#include <string.h>
#include <sys/socket.h>
#include <unistd.h>

int InternetCheckConnectionA(const char *url, unsigned int flags, unsigned int reserved)
{
    char host[256] = "", port[16] = "80";
    const char *start = strstr(url, "://");
    struct addrinfo hints = {0}, *found, *ai;
    int connected = 0;

    start = start ? start + 3 : url;
    sscanf(start, "%255[^:/]:%15[0-9]", host, port);
    hints.ai_socktype = SOCK_STREAM;
    if (getaddrinfo(host, port, &hints, &found) != 0)
        return 0;
    for (ai = found; ai && !connected; ai = ai->ai_next) {
        int fd = socket(ai->ai_family, ai->ai_socktype, ai->ai_protocol);
        if (fd < 0)
            continue;
        connected = connect(fd, ai->ai_addr, ai->ai_addrlen) == 0;
        close(fd);
    }
    freeaddrinfo(found);
    return connected;
}
