/* Stand-in for the Windows DLL functions the program calls (mapped from winmm.dll and
 * kernel32.dll by the dllmap entries in App.config):
 *  - winmm mciSendString / mciGetErrorString: an MCI "MPEGVideo" device for the command
 *    strings htnPlayer sends (open, close, play from/to, pause, resume, stop, status
 *    mode/position/length/volume/bass/treble, setaudio). It makes no sound: while playing,
 *    the position follows the clock, and it stops by itself at the end. The length is read
 *    from the MP3 file's own MPEG audio frame headers (after an ID3v2 tag, if any).
 *  - kernel32 CopyFileEx: a real copy that calls the progress routine after each chunk and
 *    stops, removing the partial target, when the routine answers cancel or *pbCancel is set.
 * Built by src/App.vbproj (target BuildWinStub) into libwinstub.so. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <stdint.h>
#include <time.h>
#include <unistd.h>
#include <sys/stat.h>

/* ---------- MCI ---------- */

enum { MCIERR_UNRECOGNIZED_KEYWORD = 259, MCIERR_UNRECOGNIZED_COMMAND = 261,
       MCIERR_INVALID_DEVICE_NAME = 263, MCIERR_PARAM_OVERFLOW = 268,
       MCIERR_BAD_INTEGER = 270, MCIERR_MISSING_PARAMETER = 273,
       MCIERR_FILE_NOT_FOUND = 275, MCIERR_OUTOFRANGE = 282, MCIERR_DUPLICATE_ALIAS = 289,
       MCIERR_MISSING_DEVICE_NAME = 292, MCIERR_NO_CLOSING_QUOTE = 294,
       MCIERR_INVALID_FILE = 296 };

static const struct { int code; const char *text; } mci_errors[] = {
    { MCIERR_UNRECOGNIZED_KEYWORD, "The driver cannot recognize the specified command parameter." },
    { MCIERR_UNRECOGNIZED_COMMAND, "The driver cannot recognize the specified command." },
    { MCIERR_INVALID_DEVICE_NAME, "The specified device is not open or is not recognized by MCI." },
    { MCIERR_PARAM_OVERFLOW, "The string returned is too long for the buffer given." },
    { MCIERR_BAD_INTEGER, "The specified integer is invalid for this command." },
    { MCIERR_MISSING_PARAMETER, "The specified command requires a parameter." },
    { MCIERR_FILE_NOT_FOUND, "Cannot find the specified file." },
    { MCIERR_OUTOFRANGE, "The specified parameter is out of range for the specified command." },
    { MCIERR_DUPLICATE_ALIAS, "The specified alias is already in use." },
    { MCIERR_MISSING_DEVICE_NAME, "No device name was given." },
    { MCIERR_NO_CLOSING_QUOTE, "A closing quotation mark is missing." },
    { MCIERR_INVALID_FILE, "The specified file cannot be played on the specified MCI device." },
};

enum { STOPPED, PLAYING, PAUSED };

typedef struct {
    char alias[128];
    long length, pos, end;   /* milliseconds; pos is the position when the clock started */
    double started;          /* clock (ms) when playing began */
    int state;
    int volume[2], on[2], bass, treble;
} device;

static device devices[16];   /* alias[0] == 0: free */

/* Windows paths as MONO_IOMAP reads them in the managed code: backslashes are separators. */
static char *unix_path(char *path)
{
    for (char *c = path; *c; c++) if (*c == '\\') *c = '/';
    return path;
}

static double now_ms(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec * 1000.0 + t.tv_nsec / 1e6;
}

/* Current position; a device that has played to its end stops there. */
static long position(device *d)
{
    if (d->state == PLAYING) {
        long p = d->pos + (long)(now_ms() - d->started);
        if (p < d->end) return p;
        d->state = STOPPED;
        d->pos = d->end;
    }
    return d->pos;
}

/* Length in ms from the MPEG audio frame headers; -1 if there is no frame. */
static long mp3_length(FILE *f)
{
    static const int rates[3][3] = { { 44100, 48000, 32000 }, { 22050, 24000, 16000 }, { 11025, 12000, 8000 } };
    static const int kbps[5][15] = {
        { 0, 32, 64, 96, 128, 160, 192, 224, 256, 288, 320, 352, 384, 416, 448 },   /* MPEG1 layer I */
        { 0, 32, 48, 56, 64, 80, 96, 112, 128, 160, 192, 224, 256, 320, 384 },      /* MPEG1 layer II */
        { 0, 32, 40, 48, 56, 64, 80, 96, 112, 128, 160, 192, 224, 256, 320 },       /* MPEG1 layer III */
        { 0, 32, 48, 56, 64, 80, 96, 112, 128, 144, 160, 176, 192, 224, 256 },      /* MPEG2/2.5 layer I */
        { 0, 8, 16, 24, 32, 40, 48, 56, 64, 80, 96, 112, 128, 144, 160 } };         /* MPEG2/2.5 layer II, III */
    unsigned char h[10];
    long off = 0, frames = 0;
    double ms = 0;

    if (fread(h, 1, 10, f) == 10 && memcmp(h, "ID3", 3) == 0)   /* ID3v2 tag: syncsafe size */
        off = 10 + ((h[6] & 127L) << 21 | (h[7] & 127L) << 14 | (h[8] & 127L) << 7 | (h[9] & 127L))
              + ((h[5] & 0x10) ? 10 : 0);
    while (fseek(f, off, SEEK_SET) == 0 && fread(h, 1, 4, f) == 4) {
        int ver = (h[1] >> 3) & 3, layer = (h[1] >> 1) & 3, br = h[2] >> 4, sr = (h[2] >> 2) & 3;
        if (h[0] != 0xFF || (h[1] & 0xE0) != 0xE0 || ver == 1 || layer == 0 || br == 0 || br == 15 || sr == 3) {
            off++;                                 /* not a frame header: look further on */
            continue;
        }
        int mpeg1 = ver == 3, rate = rates[mpeg1 ? 0 : ver == 2 ? 1 : 2][sr], pad = (h[2] >> 1) & 1;
        int bitrate = 1000 * kbps[mpeg1 ? 3 - layer : (layer == 3 ? 3 : 4)][br];
        int samples = layer == 3 ? 384 : (layer == 1 && !mpeg1) ? 576 : 1152;
        long size = layer == 3 ? (12L * bitrate / rate + pad) * 4 : (long)samples / 8 * bitrate / rate + pad;
        ms += samples * 1000.0 / rate;
        frames++;
        off += size;
    }
    return frames ? (long)(ms + 0.5) : -1;
}

static device *find(const char *alias)
{
    for (int i = 0; i < 16; i++)
        if (devices[i].alias[0] && strcasecmp(devices[i].alias, alias) == 0) return &devices[i];
    return NULL;
}

/* Splits the command into words; a word may be quoted. Returns the count or -1. */
static int split(char *s, char **w, int max)
{
    int n = 0;
    while (n < max) {
        while (*s == ' ' || *s == '\t') s++;
        if (!*s) break;
        if (*s == '"') {
            w[n++] = ++s;
            if (!(s = strchr(s, '"'))) return -1;
        } else {
            w[n++] = s;
            while (*s && *s != ' ' && *s != '\t') s++;
            if (!*s) break;
        }
        *s++ = 0;
    }
    return n;
}

static int number(char **w, int n, int i, long *v)
{
    char *e;
    if (i >= n) return MCIERR_MISSING_PARAMETER;
    *v = strtol(w[i], &e, 10);
    return (*e || e == w[i] || *v < 0) ? MCIERR_BAD_INTEGER : 0;
}

static int is(const char *a, const char *b) { return strcasecmp(a, b) == 0; }

static int mci_open(char **w, int n)
{
    const char *alias = w[1];
    for (int i = 2; i < n; i++) {
        if (is(w[i], "alias") && i + 1 < n) alias = w[++i];
        else if (is(w[i], "type") && i + 1 < n) { if (!is(w[++i], "mpegvideo")) return MCIERR_INVALID_DEVICE_NAME; }
        else if (!is(w[i], "shareable")) return MCIERR_UNRECOGNIZED_KEYWORD;
    }
    if (find(alias)) return MCIERR_DUPLICATE_ALIAS;
    FILE *f = fopen(unix_path(w[1]), "rb");
    if (!f) return MCIERR_FILE_NOT_FOUND;
    long length = mp3_length(f);
    fclose(f);
    if (length < 0) return MCIERR_INVALID_FILE;
    for (int i = 0; i < 16; i++)
        if (!devices[i].alias[0]) {
            device d = { .length = length, .end = length, .state = STOPPED,
                         .volume = { 1000, 1000 }, .on = { 1, 1 }, .bass = 500, .treble = 500 };
            snprintf(d.alias, sizeof d.alias, "%s", alias);
            devices[i] = d;
            return 0;
        }
    return MCIERR_OUTOFRANGE;
}

static int mci_play(device *d, char **w, int n)
{
    long from = position(d), to = d->length;
    for (int i = 2; i < n; i++) {
        int err = is(w[i], "from") ? number(w, n, ++i, &from) : is(w[i], "to") ? number(w, n, ++i, &to)
                : MCIERR_UNRECOGNIZED_KEYWORD;
        if (err) return err;
    }
    if (from > d->length || to > d->length || from > to) return MCIERR_OUTOFRANGE;
    d->pos = from;
    d->end = to;
    d->started = now_ms();
    d->state = PLAYING;
    return 0;
}

static int mci_status(device *d, char **w, int n, char *ret, unsigned len)
{
    char text[32];
    int ch = -1;                               /* -1: both channels */
    if (n < 3) return MCIERR_MISSING_PARAMETER;
    const char *item = w[n - 1];
    if (n == 4 && is(w[2], "left")) ch = 0;
    else if (n == 4 && is(w[2], "right")) ch = 1;
    else if (n != 3) return MCIERR_UNRECOGNIZED_KEYWORD;
    if (is(item, "mode")) {
        position(d);
        snprintf(text, sizeof text, "%s", d->state == PLAYING ? "playing" : d->state == PAUSED ? "paused" : "stopped");
    } else if (is(item, "position")) snprintf(text, sizeof text, "%ld", position(d));
    else if (is(item, "length")) snprintf(text, sizeof text, "%ld", d->length);
    else if (is(item, "volume")) snprintf(text, sizeof text, "%d", ch < 0 ? (d->volume[0] + d->volume[1]) / 2 : d->volume[ch]);
    else if (is(item, "bass")) snprintf(text, sizeof text, "%d", d->bass);
    else if (is(item, "treble")) snprintf(text, sizeof text, "%d", d->treble);
    else if (is(item, "audio")) snprintf(text, sizeof text, "%s", d->on[ch < 0 ? 0 : ch] || d->on[ch < 0 ? 1 : ch] ? "on" : "off");
    else return MCIERR_UNRECOGNIZED_KEYWORD;
    if (!ret) return 0;
    if (strlen(text) >= len) return MCIERR_PARAM_OVERFLOW;
    strcpy(ret, text);
    return 0;
}

/* setaudio ALIAS [left|right|all] [bass|treble] [volume] (on|off|to N) */
static int mci_setaudio(device *d, char **w, int n)
{
    int left = 1, right = 1, *tone = NULL;
    long v;
    if (n < 3) return MCIERR_MISSING_PARAMETER;
    for (int i = 2; i < n; i++) {
        if (is(w[i], "left")) right = 0;
        else if (is(w[i], "right")) left = 0;
        else if (is(w[i], "all") || is(w[i], "volume")) continue;
        else if (is(w[i], "bass")) tone = &d->bass;
        else if (is(w[i], "treble")) tone = &d->treble;
        else if (is(w[i], "on") || is(w[i], "off")) {
            if (left) d->on[0] = is(w[i], "on");
            if (right) d->on[1] = is(w[i], "on");
        } else if (is(w[i], "to")) {
            int err = number(w, n, ++i, &v);
            if (err) return err;
            if (v > 1000) return MCIERR_OUTOFRANGE;
            if (tone) *tone = v;
            else {
                if (left) d->volume[0] = v;
                if (right) d->volume[1] = v;
            }
        } else return MCIERR_UNRECOGNIZED_KEYWORD;
    }
    return 0;
}

static int known(const char *verb)
{
    static const char *verbs[] = { "open", "close", "play", "pause", "resume", "stop", "status", "setaudio" };
    for (size_t i = 0; i < sizeof verbs / sizeof verbs[0]; i++)
        if (is(verb, verbs[i])) return 1;
    return 0;
}

int mciSendString(const char *command, char *ret, unsigned len, void *callback)
{
    char buf[1024], *w[16];
    device *d;
    (void)callback;
    if (ret && len) ret[0] = 0;
    snprintf(buf, sizeof buf, "%s", command ? command : "");
    int n = split(buf, w, 16);
    if (n < 0) return MCIERR_NO_CLOSING_QUOTE;
    if (n == 0 || !known(w[0])) return MCIERR_UNRECOGNIZED_COMMAND;
    if (n == 1) return MCIERR_MISSING_DEVICE_NAME;
    if (is(w[0], "open")) return mci_open(w, n);
    if (is(w[0], "close") && is(w[1], "all")) {
        memset(devices, 0, sizeof devices);
        return 0;
    }
    if (!(d = find(w[1]))) return MCIERR_INVALID_DEVICE_NAME;
    if (is(w[0], "play")) return mci_play(d, w, n);
    if (is(w[0], "status")) return mci_status(d, w, n, ret, len);
    if (is(w[0], "setaudio")) return mci_setaudio(d, w, n);
    if (n > 2) return MCIERR_UNRECOGNIZED_KEYWORD;
    if (is(w[0], "close")) memset(d, 0, sizeof *d);
    else if (is(w[0], "pause") && d->state == PLAYING) {
        d->pos = position(d);
        if (d->state == PLAYING) d->state = PAUSED;
    } else if (is(w[0], "resume") && d->state == PAUSED) {
        d->started = now_ms();
        d->state = PLAYING;
    } else if (is(w[0], "stop")) {
        d->pos = position(d);
        d->state = STOPPED;
    }
    return 0;
}

int mciGetErrorString(int code, char *text, unsigned len)
{
    for (size_t i = 0; i < sizeof mci_errors / sizeof mci_errors[0]; i++)
        if (mci_errors[i].code == code && text && len) {
            snprintf(text, len, "%s", mci_errors[i].text);
            return 1;
        }
    return 0;
}

/* ---------- CopyFileEx ---------- */

enum { PROGRESS_CONTINUE, PROGRESS_CANCEL, PROGRESS_STOP, PROGRESS_QUIET };
enum { CALLBACK_CHUNK_FINISHED, CALLBACK_STREAM_SWITCH };

typedef int (*progress_routine)(int64_t total, int64_t transferred, int64_t stream_size, int64_t stream_transferred,
                                uint32_t stream, uint32_t reason, intptr_t source, intptr_t target, void *data);

int CopyFileEx(const char *existing, const char *target, progress_routine progress, void *data, int *cancel,
               uint32_t flags)
{
    static char chunk[64 * 1024], from[4096], to[4096];
    struct stat st;
    FILE *in, *out;
    int64_t done = 0;
    int answer = PROGRESS_CONTINUE, ok = 1, stop = 0;
    size_t got;
    (void)flags;

    snprintf(from, sizeof from, "%s", existing);
    snprintf(to, sizeof to, "%s", target);
    if (!(in = fopen(unix_path(from), "rb"))) return 0;
    if (fstat(fileno(in), &st) != 0 || !(out = fopen(unix_path(to), "wb"))) {
        fclose(in);
        return 0;
    }
    if (progress)
        answer = progress(st.st_size, 0, st.st_size, 0, 1, CALLBACK_STREAM_SWITCH, fileno(in), fileno(out), data);
    while (ok && !(stop = answer == PROGRESS_CANCEL || answer == PROGRESS_STOP || (cancel && *cancel))
           && (got = fread(chunk, 1, sizeof chunk, in)) > 0) {
        ok = fwrite(chunk, 1, got, out) == got;
        done += got;
        if (ok && progress && answer != PROGRESS_QUIET)
            answer = progress(st.st_size, done, st.st_size, done, 1, CALLBACK_CHUNK_FINISHED, fileno(in), fileno(out), data);
    }
    ok = ok && !stop && !(cancel && *cancel) && !ferror(in) && done == st.st_size;
    fchmod(fileno(out), st.st_mode & 0777);   /* keeps the source's read-only attribute, as Windows does */
    ok = fclose(out) == 0 && ok;
    fclose(in);
    if (!ok) unlink(to);
    return ok;
}
