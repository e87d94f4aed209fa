/*
 * Stand-in for the DFComDll driver library and the terminal behind it (stubs/DFComDll).
 * Neither the Windows DLL nor a terminal can be had here; this library lets the program's own
 * Declare statements (CallingVariations.vb) run under Mono. It exports only the functions that
 * the program calls, under their decorated names (see exports.ld), and returns the ERROR_* codes
 * of CallingVariations.
 *
 * The terminal's memory is the folder named by the environment variable DFCOM_TERMINAL
 * ("Terminal" in the working folder when unset), created when missing. It holds:
 *   Firmware.bin  the uploaded firmware; its first line is the firmware version
 *   Setup.txt     the loaded setup, a text file of lines (empty lines and lines from '#' skipped)
 *                   Datensatz;Name;Feld:Typ:Laenge;...       a record description
 *                   Liste;Name;Typ;Feld:Typ:Laenge;...       a list description
 *                 numbered from 0 in their order; field types as DatenHandling.ConvertDataField
 *                 numbers them (2 = Date, 7 bytes); names up to 31 characters, up to 25 fields
 *   Records.txt   the pending records, one a line: record number;value;value...
 *                 a Date value is written "YYYY-MM-DD HH:MM:SS"
 *   <Name>.lst    each list loaded into the terminal, its fixed-length entries one after another
 *
 * Channels live in the library. A serial channel (type 1) answers DFCWrite/DFCRead as a Hayes
 * modem; a TCP/IP channel (type 3) only checks its address. DFCStartActiveConnection listens for
 * terminals; each one that connects becomes an active channel.
 */
#include <arpa/inet.h>
#include <ctype.h>
#include <fcntl.h>
#include <netinet/in.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/socket.h>
#include <sys/stat.h>
#include <unistd.h>

enum { ERROR_NO = 0, ERROR_COM_CLOSED = 3, ERROR_CHANNEL = 10, ERROR_OPEN = 11, ERROR_FORMAT = 12,
       ERROR_LIST = 13, ERROR_FW_VERSION = 14, ERROR_NO_RD = 17, ERROR_NO_LD = 18,
       ERROR_RANGE = 20, ERROR_NO_DATA = 22 };
enum { TYPE_SERIAL = 1, TYPE_TCP = 3, TYPE_ACTIVE = 4 };
#define MAX_CHANNEL 64
#define MAX_DESC 32
#define MAX_FELD 25
#define NAME_LEN 32
#define LINE_LEN 4096

typedef struct { char name[NAME_LEN]; int typ, len; } Field;
typedef struct { char name[NAME_LEN]; int type, count, length; Field f[MAX_FELD]; } Desc;
typedef struct { Desc rec[MAX_DESC], lst[MAX_DESC]; int nrec, nlst; } Setup;
typedef struct {
    int open, type, echo_off, npend, sock;
    char pend[1024], peer[64];
    char *list[MAX_DESC]; int list_size[MAX_DESC];
} Channel;

static Channel ch_tab[MAX_CHANNEL];
static Setup loaded;           /* descriptions handed out by DFCDatB... and DFCListB... */
static int listen_fd = -1;

static const char *errors[] = {
    "Kein Fehler", "CRC-Fehler", "Schnittstelle kann nicht initialisiert werden",
    "Schnittstelle ist geschlossen", "Fehler der Schnittstelle", "Keine Antwort vom Terminal",
    "Fehler beim Senden", "Fehler beim Empfangen", "Fehler des Senders", "Falsche Busnummer",
    "Falscher Kanal", "Datei oder Verbindung kann nicht geöffnet werden", "Falsches Format",
    "Fehler in der Liste", "Keine Firmware im Terminal", "Es sind noch Daten vorhanden",
    "Abbruch", "Keine Datensatzbeschreibung im Terminal", "Keine Listenbeschreibung im Terminal",
    "Fehler beim Programmieren", "Wert außerhalb des Bereichs", "Nicht definiert",
    "Keine Daten vorhanden" };

static Channel *channel(int ch)
{
    return (ch >= 0 && ch < MAX_CHANNEL && ch_tab[ch].open) ? &ch_tab[ch] : NULL;
}

static Channel *open_channel(int ch, int *err)
{
    Channel *c = channel(ch);
    if (!c) *err = (ch >= 0 && ch < MAX_CHANNEL) ? ERROR_COM_CLOSED : ERROR_CHANNEL;
    return c;
}

static void term_path(char *out, size_t n, const char *name)
{
    const char *dir = getenv("DFCOM_TERMINAL");
    if (!dir || !*dir) dir = "Terminal";
    mkdir(dir, 0777);
    snprintf(out, n, "%s/%s", dir, name);
}

static int copy_file(const char *from, const char *to)
{
    char buf[LINE_LEN];
    size_t n;
    FILE *in = fopen(from, "rb"), *out;
    if (!in) return 0;
    if (!(out = fopen(to, "wb"))) { fclose(in); return 0; }
    while ((n = fread(buf, 1, sizeof buf, in)) > 0) fwrite(buf, 1, n, out);
    fclose(in);
    return fclose(out) == 0;
}

static void chomp(char *s)
{
    s[strcspn(s, "\r\n")] = 0;
}

/* Reads "Name:Typ:Laenge" fields from the ';'-separated rest of a setup line. */
static int parse_fields(char *rest, Desc *d)
{
    char *tok, *save;
    d->count = d->length = 0;
    for (tok = strtok_r(rest, ";", &save); tok; tok = strtok_r(NULL, ";", &save)) {
        Field *f = &d->f[d->count];
        char *typ = strchr(tok, ':'), *len = typ ? strchr(typ + 1, ':') : NULL;
        if (d->count == MAX_FELD || !len || typ - tok >= NAME_LEN || typ == tok) return 0;
        memcpy(f->name, tok, typ - tok);
        f->name[typ - tok] = 0;
        f->typ = atoi(typ + 1);
        f->len = atoi(len + 1);
        if (f->typ < 1 || f->typ > 8 || f->len < 1 || (f->typ == 2 && f->len < 7)) return 0;
        d->length += f->len;
        d->count++;
    }
    return d->count > 0;
}

/* 1 when the setup file reads and every line is a valid description, else 0 with *err set. */
static int parse_setup(const char *path, Setup *s, int *err)
{
    char line[LINE_LEN];
    FILE *f = fopen(path, "r");
    memset(s, 0, sizeof *s);
    if (!f) { *err = ERROR_OPEN; return 0; }
    *err = ERROR_NO;
    while (!*err && fgets(line, sizeof line, f)) {
        char *kind, *name, *type = NULL, *rest, *save;
        Desc *d;
        chomp(line);
        if (!line[0] || line[0] == '#') continue;
        kind = strtok_r(line, ";", &save);
        name = strtok_r(NULL, ";", &save);
        if (kind && !strcmp(kind, "Liste")) type = strtok_r(NULL, ";", &save);
        rest = strtok_r(NULL, "", &save);
        if (!kind || !name || !rest || strlen(name) >= NAME_LEN) { *err = ERROR_FORMAT; break; }
        if (!strcmp(kind, "Datensatz") && s->nrec < MAX_DESC) d = &s->rec[s->nrec++];
        else if (type && s->nlst < MAX_DESC) d = &s->lst[s->nlst++];
        else { *err = ERROR_FORMAT; break; }
        strcpy(d->name, name);
        d->type = type ? atoi(type) : 0;
        if (!parse_fields(rest, d)) *err = ERROR_FORMAT;
    }
    fclose(f);
    return !*err;
}

static int terminal_setup(Setup *s, int *err, int missing)
{
    char path[1024];
    term_path(path, sizeof path, "Setup.txt");
    if (access(path, R_OK) != 0) { *err = missing; return 0; }
    return parse_setup(path, s, err);
}

/* Writes a name into the caller's buffer, NUL-terminated, so the rest stays NUL. */
static int give_name(const Desc *d, int n, int count, char *name)
{
    if (n < 0 || n >= count) return 0;
    strcpy(name, d[n].name);
    return 1;
}

static int give_field(const Desc *d, int n, int count, int field, char *name, int *typ, int *len)
{
    if (n < 0 || n >= count || field < 0 || field >= d[n].count) return 0;
    strcpy(name, d[n].f[field].name);
    *typ = d[n].f[field].typ;
    *len = d[n].f[field].len;
    return 1;
}

/* ---- channels ---- */

int DFCComOpenIV(int ch, int bus, int type, const char *comString, int value, int timeout)
{
    struct in_addr a;
    (void)bus; (void)timeout;
    if (ch < 0 || ch >= MAX_CHANNEL || ch_tab[ch].open || !comString) return 0;
    if (type == TYPE_SERIAL && !*comString) return 0;
    if (type == TYPE_TCP && (inet_pton(AF_INET, comString, &a) != 1 || value < 1 || value > 65535))
        return 0;
    if (type != TYPE_SERIAL && type != TYPE_TCP) return 0;
    memset(&ch_tab[ch], 0, sizeof ch_tab[ch]);
    ch_tab[ch].open = 1;
    ch_tab[ch].type = type;
    ch_tab[ch].sock = -1;
    return 1;
}

int DFCClrListenBuffer(int ch);

int DFCComClose(int ch)
{
    Channel *c = channel(ch);
    if (!c) return 0;
    DFCClrListenBuffer(ch);
    if (c->sock >= 0) close(c->sock);
    c->open = 0;
    return 1;
}

int DFCCheckDevice(int ch, int bus, int *err, int retry)
{
    (void)bus; (void)retry;
    if (!open_channel(ch, err)) return 0;
    *err = ERROR_NO;
    return 1;
}

int DFCGetErrorText(int ch, int err, int lang, char *buf, int len)
{
    const char *text = (err >= 0 && err <= ERROR_NO_DATA) ? errors[err] : "Unbekannter Fehler";
    (void)ch; (void)lang;
    if (len < 1) return 0;
    snprintf(buf, len, "%s", text);
    return 1;
}

/* ---- the modem on a serial channel ---- */

static void modem_answer(Channel *c, const char *s, int n)
{
    if (n > (int)sizeof c->pend - c->npend) n = sizeof c->pend - c->npend;
    memcpy(c->pend + c->npend, s, n);
    c->npend += n;
}

int DFCWrite(int ch, const char *buf, int len, int *written, int *err)
{
    char cmd[256];
    int n = len < (int)sizeof cmd - 1 ? len : (int)sizeof cmd - 1;
    Channel *c = open_channel(ch, err);
    if (!c) return 0;
    *err = ERROR_NO;
    *written = len;
    if (c->type != TYPE_SERIAL) return 1;
    memcpy(cmd, buf, n);
    cmd[n] = 0;
    if (!c->echo_off) modem_answer(c, cmd, n);
    chomp(cmd);
    if (!strcasecmp(cmd, "ate0")) c->echo_off = 1;
    if (!strncasecmp(cmd, "atd", 3) && isdigit((unsigned char)cmd[3]))
        modem_answer(c, "\r\nCONNECT\r\n", 11);
    else if (!strncasecmp(cmd, "at", 2) || !strcmp(cmd, "+++"))
        modem_answer(c, "\r\nOK\r\n", 6);
    else
        modem_answer(c, "\r\nERROR\r\n", 9);
    return 1;
}

int DFCRead(int ch, char *buf, int len, int *readLength, int *err)
{
    int n;
    Channel *c = open_channel(ch, err);
    *readLength = 0;
    if (!c) return 1;
    *err = ERROR_NO;
    if (c->npend == 0) return 1;
    n = len < c->npend ? (len < 0 ? 0 : len) : c->npend;
    memcpy(buf, c->pend, n);
    memmove(c->pend, c->pend + n, c->npend - n);
    c->npend -= n;
    *readLength = n;
    return 0;
}

/* ---- active connection: terminals connect to this PC ---- */

static void accept_terminals(void)
{
    struct sockaddr_in peer;
    socklen_t plen = sizeof peer;
    int fd, ch;
    while (listen_fd >= 0 && (fd = accept(listen_fd, (struct sockaddr *)&peer, &plen)) >= 0) {
        for (ch = 1; ch < MAX_CHANNEL && ch_tab[ch].open; ch++)
            ;
        if (ch == MAX_CHANNEL) { close(fd); continue; }
        memset(&ch_tab[ch], 0, sizeof ch_tab[ch]);
        ch_tab[ch].open = 1;
        ch_tab[ch].type = TYPE_ACTIVE;
        ch_tab[ch].sock = fd;
        snprintf(ch_tab[ch].peer, sizeof ch_tab[ch].peer, "IP: %s, Port: %d",
                 inet_ntoa(peer.sin_addr), ntohs(peer.sin_port));
        plen = sizeof peer;
    }
}

int DFCStartActiveConnection(const char *ip, int port, int deviceID, int timeout, int aliveTO,
                             int maxConnects, int infoFlag, int reserved, int *err)
{
    struct sockaddr_in a;
    int one = 1;
    (void)deviceID; (void)timeout; (void)aliveTO; (void)maxConnects; (void)infoFlag; (void)reserved;
    memset(&a, 0, sizeof a);
    a.sin_family = AF_INET;
    a.sin_port = htons(port);
    if (listen_fd >= 0 || !ip || inet_pton(AF_INET, ip, &a.sin_addr) != 1) { *err = ERROR_OPEN; return 0; }
    listen_fd = socket(AF_INET, SOCK_STREAM, 0);
    setsockopt(listen_fd, SOL_SOCKET, SO_REUSEADDR, &one, sizeof one);
    if (bind(listen_fd, (struct sockaddr *)&a, sizeof a) != 0 || listen(listen_fd, 16) != 0) {
        close(listen_fd);
        listen_fd = -1;
        *err = ERROR_OPEN;
        return 0;
    }
    fcntl(listen_fd, F_SETFL, O_NONBLOCK);
    *err = ERROR_NO;
    return 1;
}

int DFCStopActiveConnection(int *err)
{
    int ch;
    if (listen_fd < 0) { *err = ERROR_COM_CLOSED; return 0; }
    close(listen_fd);
    listen_fd = -1;
    for (ch = 0; ch < MAX_CHANNEL; ch++)
        if (ch_tab[ch].open && ch_tab[ch].type == TYPE_ACTIVE) DFCComClose(ch);
    *err = ERROR_NO;
    return 1;
}

int DFCGetNextActiveChannelID(int prev)
{
    int ch;
    accept_terminals();
    for (ch = prev < 0 ? 0 : prev + 1; ch < MAX_CHANNEL; ch++)
        if (ch_tab[ch].open && ch_tab[ch].type == TYPE_ACTIVE) return ch;
    return 0;
}

int DFCGetFirstActiveChannelID(void)
{
    return DFCGetNextActiveChannelID(0);
}

int DFCGetInfoActiveChannel(int ch, char *info, int *len)
{
    Channel *c = channel(ch);
    if (!c || c->type != TYPE_ACTIVE || *len < 1) return 0;
    snprintf(info, *len, "%s", c->peer);
    *len = strlen(info);
    return 1;
}

/* ---- firmware and setup ---- */

int DFCUpload(int ch, int bus, const char *file, int *err)
{
    char path[1024];
    (void)bus;
    if (!open_channel(ch, err)) return 0;
    term_path(path, sizeof path, "Firmware.bin");
    *err = copy_file(file, path) ? ERROR_NO : ERROR_OPEN;
    return !*err;
}

int DFCGetVersionFirmware(int ch, int bus, char *buf, int *err)
{
    char path[1024], line[256];
    FILE *f;
    (void)bus;
    if (!open_channel(ch, err)) return 0;
    term_path(path, sizeof path, "Firmware.bin");
    if (!(f = fopen(path, "r")) || !fgets(line, sizeof line, f)) {
        if (f) fclose(f);
        *err = ERROR_FW_VERSION;
        return 0;
    }
    fclose(f);
    chomp(line);
    strcpy(buf, line);
    *err = ERROR_NO;
    return 1;
}

int DFCSetupLaden(int ch, int bus, const char *file, int *err)
{
    char path[1024];
    Setup s;
    (void)bus;
    if (!open_channel(ch, err) || !parse_setup(file, &s, err)) return 0;
    term_path(path, sizeof path, "Setup.txt");
    *err = copy_file(file, path) ? ERROR_NO : ERROR_OPEN;
    return !*err;
}

/* ---- record descriptions and records ---- */

int DFCLoadDatensatzbeschreibung(int ch, int bus, int *err)
{
    (void)bus;
    loaded.nrec = 0;
    if (!open_channel(ch, err) || !terminal_setup(&loaded, err, ERROR_NO_RD)) return 0;
    if (loaded.nrec == 0) { *err = ERROR_NO_RD; return 0; }
    return 1;
}

int DFCDatBCnt(int ch)
{
    (void)ch;
    return loaded.nrec;
}

int DFCDatBDatensatz(int ch, int n, char *name, int *fieldCount)
{
    (void)ch;
    if (!give_name(loaded.rec, n, loaded.nrec, name)) return 0;
    *fieldCount = loaded.rec[n].count;
    return 1;
}

int DFCDatBFeld(int ch, int n, int field, char *name, int *typ, int *len)
{
    (void)ch;
    return give_field(loaded.rec, n, loaded.nrec, field, name, typ, len);
}

/* Encodes one pending-record line as the terminal sends it: the record length, -1 for a line
   that doesn't fit its description, -2 when the caller's buffer is too short. */
static int encode_record(char *line, const Setup *s, char *out, int cap)
{
    char *save, *tok = strtok_r(line, ";", &save);
    int n = tok ? atoi(tok) : -1, pos = 1, i;
    const Desc *d;
    if (n < 0 || n >= s->nrec) return -1;
    if (1 + s->rec[n].length > cap) return -2;
    d = &s->rec[n];
    memset(out, 0, 1 + d->length);
    out[0] = (char)n;
    for (i = 0; i < d->count; pos += d->f[i++].len) {
        int y, mo, dd, h, mi, se;
        if (!(tok = strtok_r(NULL, ";", &save))) return -1;
        if (d->f[i].typ != 2) {
            memcpy(out + pos, tok, strlen(tok) < (size_t)d->f[i].len ? strlen(tok) : (size_t)d->f[i].len);
            continue;
        }
        if (sscanf(tok, "%d-%d-%d %d:%d:%d", &y, &mo, &dd, &h, &mi, &se) != 6) return -1;
        out[pos] = y / 100; out[pos + 1] = y % 100; out[pos + 2] = mo;
        out[pos + 3] = dd; out[pos + 4] = h; out[pos + 5] = mi; out[pos + 6] = se;
    }
    return pos;
}

static int first_record(char *line, int size)
{
    char path[1024];
    FILE *f;
    int found = 0;
    term_path(path, sizeof path, "Records.txt");
    if ((f = fopen(path, "r"))) {
        while (!found && fgets(line, size, f)) {
            chomp(line);
            found = line[0] != 0;
        }
        fclose(f);
    }
    return found;
}

int DFCReadRecord(int ch, int bus, char *buf, int *len, int *err)
{
    char line[LINE_LEN];
    Setup s;
    int n;
    (void)bus;
    if (!open_channel(ch, err) || !terminal_setup(&s, err, ERROR_NO_RD)) return 0;
    *err = ERROR_NO;
    if (!first_record(line, sizeof line)) { *len = 0; return 1; }
    if ((n = encode_record(line, &s, buf, *len)) < 0) {
        *err = n == -2 ? ERROR_RANGE : ERROR_FORMAT;
        return 0;
    }
    *len = n;
    return 1;
}

int DFCQuitRecord(int ch, int bus, int *err)
{
    char path[1024], tmp[1040], line[LINE_LEN];
    FILE *in, *out;
    int dropped = 0;
    (void)bus;
    if (!open_channel(ch, err)) return 0;
    term_path(path, sizeof path, "Records.txt");
    snprintf(tmp, sizeof tmp, "%s.neu", path);
    if (!(in = fopen(path, "r"))) { *err = ERROR_NO_DATA; return 0; }
    out = fopen(tmp, "w");
    while (out && fgets(line, sizeof line, in)) {
        if (!dropped && line[0] != '\n' && line[0] != '\r') dropped = 1;
        else fputs(line, out);
    }
    fclose(in);
    if (!out) { *err = ERROR_OPEN; return 0; }
    fclose(out);
    rename(tmp, path);
    *err = dropped ? ERROR_NO : ERROR_NO_DATA;
    return dropped;
}

/* ---- list descriptions and lists ---- */

int DFCLoadListenbeschreibung(int ch, int bus, int *err)
{
    (void)bus;
    loaded.nlst = 0;
    if (!open_channel(ch, err) || !terminal_setup(&loaded, err, ERROR_NO_LD)) return 0;
    if (loaded.nlst == 0) { *err = ERROR_NO_LD; return 0; }
    return 1;
}

int DFCListBCnt(int ch)
{
    (void)ch;
    return loaded.nlst;
}

int DFCListBDatensatz(int ch, int n, char *name, int *fieldCount, int *type)
{
    (void)ch;
    if (!give_name(loaded.lst, n, loaded.nlst, name)) return 0;
    *fieldCount = loaded.lst[n].count;
    *type = loaded.lst[n].type;
    return 1;
}

int DFCListBFeld(int ch, int n, int field, char *name, int *typ, int *len)
{
    (void)ch;
    return give_field(loaded.lst, n, loaded.nlst, field, name, typ, len);
}

int DFCClrListenBuffer(int ch)
{
    int i;
    Channel *c = channel(ch);
    if (!c) return 0;
    for (i = 0; i < MAX_DESC; i++) {
        free(c->list[i]);
        c->list[i] = NULL;
    }
    return 1;
}

static int valid_list(int n, int count, int size)
{
    return n >= 0 && n < loaded.nlst && count >= 0 && size == loaded.lst[n].length;
}

static int write_list(int n, const char *buf, int size)
{
    char name[NAME_LEN + 8], path[1024];
    FILE *f;
    snprintf(name, sizeof name, "%s.lst", loaded.lst[n].name);
    term_path(path, sizeof path, name);
    if (!(f = fopen(path, "wb"))) return 0;
    fwrite(buf, 1, size, f);
    return fclose(f) == 0;
}

int DFCMakeListe(int ch, int n, int lineCount, int listSize, const char *buf, int memSize)
{
    Channel *c = channel(ch);
    (void)memSize;
    if (!c || !valid_list(n, lineCount, listSize)) return 0;
    free(c->list[n]);
    c->list[n] = malloc(lineCount * listSize + 1);
    memcpy(c->list[n], buf, lineCount * listSize);
    c->list_size[n] = lineCount * listSize;
    return 1;
}

int DFCLoadListen(int ch, int bus, int *err)
{
    int i, sent = 0;
    Channel *c = open_channel(ch, err);
    (void)bus;
    if (!c) return 0;
    *err = ERROR_NO;
    for (i = 0; i < MAX_DESC && !*err; i++) {
        if (!c->list[i]) continue;
        sent++;
        if (!write_list(i, c->list[i], c->list_size[i])) *err = ERROR_OPEN;
    }
    if (!sent) *err = ERROR_LIST;
    return !*err;
}

int DFCMakeEntrance2List(int ch, int n, int count, int size, const char *buf, int *err)
{
    if (!open_channel(ch, err)) return 0;
    if (!valid_list(n, count, size)) { *err = ERROR_LIST; return 0; }
    *err = write_list(n, buf, count * size) ? ERROR_NO : ERROR_OPEN;
    return !*err;
}
