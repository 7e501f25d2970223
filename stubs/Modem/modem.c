/* Stand-in for a GSM modem (device), used to run and test the program here,
 * where no real modem exists. It serves a pseudo-terminal reachable through a
 * symlink (the program's COM_Port) and answers the text-mode AT commands the
 * program sends. Incoming SMS come from <inbox> ("<number> <text>" lines),
 * sent SMS are appended to <outbox> ("<number>\t<text>" lines); when <outbox>
 * can't be written, the send fails (+CMS ERROR: 500) as on a modem without network.
 * Build: gcc -O2 -o modem modem.c -lutil
 * Usage: modem <device path> <inbox file> <outbox file> */
#include <errno.h>
#include <poll.h>
#include <pty.h>
#include <signal.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <termios.h>
#include <time.h>
#include <unistd.h>

typedef struct { int idx, read; char *num, *text; time_t t; } Sms;

static Sms *sim; static int nsim, nextidx = 1, nsent;
static const char *dev, *inbox, *outbox;
static int mfd;
static volatile sig_atomic_t stop;

static void on_sig(int s) { (void)s; stop = 1; }

static void put(const char *s)
{
    size_t n = strlen(s);
    while (n) {
        ssize_t w = write(mfd, s, n);
        if (w < 0) { if (errno == EINTR) continue; return; }
        s += w; n -= w;
    }
}

static void reply(const char *s) { put("\r\n"); put(s); put("\r\n"); }

static void load_inbox(void)
{
    FILE *f = fopen(inbox, "r+");
    char *line = NULL; size_t cap = 0; ssize_t n;
    if (!f) return;
    while ((n = getline(&line, &cap, f)) >= 0) {
        while (n && (line[n-1] == '\n' || line[n-1] == '\r')) line[--n] = 0;
        if (!n) continue;
        char *sp = strchr(line, ' ');
        if (sp) *sp = 0;
        sim = realloc(sim, (nsim + 1) * sizeof *sim);
        sim[nsim++] = (Sms){ nextidx++, 0, strdup(line), strdup(sp ? sp + 1 : ""), time(NULL) };
    }
    free(line);
    if (ftruncate(fileno(f), 0) != 0) perror("truncate inbox");
    fclose(f);
}

static void cmgl(void)
{
    char buf[128]; int listed = 0;
    load_inbox();
    for (int i = 0; i < nsim; i++) {
        if (sim[i].read) continue;
        struct tm tm; localtime_r(&sim[i].t, &tm);
        int q = (int)(tm.tm_gmtoff / 900);
        snprintf(buf, sizeof buf, "\r\n+CMGL: %d,\"REC UNREAD\",\"", sim[i].idx);
        put(buf); put(sim[i].num);
        strftime(buf, sizeof buf, "\",,\"%y/%m/%d,%H:%M:%S", &tm); put(buf);
        snprintf(buf, sizeof buf, "%c%02d\"\r\n", q < 0 ? '-' : '+', abs(q)); put(buf);
        put(sim[i].text);
        sim[i].read = listed = 1;
    }
    if (listed) put("\r\n");
    reply("OK");
}

static void cmgd_read(void)
{
    int j = 0;
    for (int i = 0; i < nsim; i++)
        if (sim[i].read) { free(sim[i].num); free(sim[i].text); }
        else sim[j++] = sim[i];
    nsim = j;
    reply("OK");
}

static char pending[64];  /* number of the SMS being typed, "" in command mode */

static void command(char *c)
{
    printf("< %s\n", c); fflush(stdout);
    if (!strcasecmp(c, "AT") || !strcasecmp(c, "AT+CMGF=1") || !strcasecmp(c, "AT+CPMS=\"SM\""))
        reply("OK");
    else if (!strcasecmp(c, "AT+CMGL=\"rec unread\""))
        cmgl();
    else if (!strcasecmp(c, "AT+CMGD=1,1"))
        cmgd_read();
    else if (!strncasecmp(c, "AT+CMGS=", 8)) {
        char *p = c + 8; size_t n;
        while (*p == ' ') p++;
        if (*p == '"') p++;
        n = strcspn(p, "\"");
        if (n == 0 || n >= sizeof pending) { reply("ERROR"); return; }
        memcpy(pending, p, n); pending[n] = 0;
        put("\r\n> ");
    } else
        reply("ERROR");
}

static void sent(const char *text)
{
    char buf[64];
    FILE *f = fopen(outbox, "a");
    if (f) { fprintf(f, "%s\t%s\n", pending, text); fclose(f); }
    else { perror("outbox"); pending[0] = 0; reply("+CMS ERROR: 500"); return; }
    printf("SMS to %s: %s\n", pending, text); fflush(stdout);
    pending[0] = 0;
    snprintf(buf, sizeof buf, "\r\n+CMGS: %d\r\n", ++nsent);
    put(buf); reply("OK");
}

int main(int argc, char **argv)
{
    int sfd; char name[256]; struct termios tio;
    char *acc = NULL; size_t len = 0, cap = 0;

    if (argc != 4) { fprintf(stderr, "usage: %s <device path> <inbox file> <outbox file>\n", argv[0]); return 2; }
    dev = argv[1]; inbox = argv[2]; outbox = argv[3];
    if (openpty(&mfd, &sfd, name, NULL, NULL) < 0) { perror("openpty"); return 1; }
    tcgetattr(sfd, &tio); cfmakeraw(&tio); tcsetattr(sfd, TCSANOW, &tio);
    /* sfd stays open so the master never sees EIO when the program closes the port */
    unlink(dev);
    if (symlink(name, dev) < 0) { perror("symlink"); return 1; }

    struct sigaction sa = { 0 };
    sa.sa_handler = on_sig;  /* no SA_RESTART: poll returns EINTR */
    sigaction(SIGTERM, &sa, NULL); sigaction(SIGINT, &sa, NULL);
    signal(SIGPIPE, SIG_IGN);
    printf("modem ready on %s\n", dev); fflush(stdout);

    while (!stop) {
        struct pollfd pf = { mfd, POLLIN, 0 };
        char buf[512];
        if (poll(&pf, 1, -1) < 0) continue;
        ssize_t n = read(mfd, buf, sizeof buf);
        if (n <= 0) { if (n < 0 && errno != EINTR && errno != EAGAIN && errno != EIO) break; usleep(10000); continue; }
        for (ssize_t i = 0; i < n; i++) {
            char ch = buf[i];
            if (len + 1 >= cap) acc = realloc(acc, cap = cap ? cap * 2 : 256);
            if (pending[0]) {                 /* SMS text mode: until Ctrl-Z */
                if (ch == 0x1A) { acc[len] = 0; len = 0; sent(acc); }
                else if (len || (ch != '\r' && ch != '\n')) acc[len++] = ch; /* skip the LF after the command's CR */
            } else if (ch == '\r' || ch == '\n') { /* command mode */
                acc[len] = 0;
                if (len) { len = 0; command(acc); }
            } else
                acc[len++] = ch;
        }
    }
    unlink(dev);
    return 0;
}
