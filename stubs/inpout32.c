/* Stand-in for inpout32.dll (Inp32/Out32) as PL2260+ uses it to reach a UniFamily programmer over
   a parallel port (frmMainMenu.vb). It keeps the three registers of the port at the base address
   PL2260_LPT_BASE (default 0x378, the LPT1 of LPT_Ports.txt) and plays the device side of the
   program's handshake: status bit 3 clear (/Ready) while the programmer is there; with control
   0x05 each byte written to the data register goes to the programmer; with control 0x04 status bit
   6 is set while a byte of the programmer waits, and a read of the data register takes it. An
   address outside the port reads FF, as no port there would. The programmer is
   the stand-in of stubs/programmer, reached over the Unix socket PL2260_LPT_SOCKET that the start
   script serves with socat. */
#include <errno.h>
#include <poll.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <sys/un.h>
#include <unistd.h>

static int device = -1, control = 0x04, waiting = -1;

static int base(void)
{
    const char *b = getenv("PL2260_LPT_BASE");
    return b ? (int)strtol(b, NULL, 0) : 0x378;
}

static char device_path[108];

/* Connects to the programmer at PL2260_LPT_SOCKET, again when that changes or the programmer
   went away. */
static int connected(void)
{
    const char *path = getenv("PL2260_LPT_SOCKET");
    if (!path) path = "/tmp/pl2260-lpt.sock";
    if (device >= 0 && strcmp(path, device_path) == 0) return 1;
    if (device >= 0) { close(device); device = -1; }
    struct sockaddr_un addr = {.sun_family = AF_UNIX};
    strncpy(addr.sun_path, path, sizeof addr.sun_path - 1);
    strncpy(device_path, path, sizeof device_path - 1);
    int s = socket(AF_UNIX, SOCK_STREAM, 0);
    if (s < 0) return 0;
    if (connect(s, (struct sockaddr *)&addr, sizeof addr) < 0) { close(s); return 0; }
    device = s; waiting = -1;
    return 1;
}

void Out32(int port, int value)
{
    int p = (unsigned short)port - base();
    if (p == 2) { control = value & 0xFF; return; }
    if (p == 0 && control == 0x05 && connected()) {
        unsigned char b = (unsigned char)value;
        if (send(device, &b, 1, MSG_NOSIGNAL) != 1) { close(device); device = -1; }
    }
}

int Inp32(int port)
{
    int p = (unsigned short)port - base(), b = waiting;
    if (p == 1 && !connected()) return 0x08;
    if (p == 1 && waiting < 0 && control == 0x04) {
        struct pollfd pfd = {.fd = device, .events = POLLIN};
        unsigned char c;
        if (poll(&pfd, 1, 2) == 1) {
            if (read(device, &c, 1) == 1) waiting = c;
            else { close(device); device = -1; }
        }
    }
    if (p == 1) return waiting >= 0 ? 0x40 : 0x00;
    if (p == 2) return control;
    if (p == 0) { waiting = -1; return b < 0 ? 0 : b; }
    return 0xFF;
}
