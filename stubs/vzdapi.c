/*
 * Stand-in for the chat client's vzdapi.dll, the host program that is not rebuilt here.
 * Its chat room is a transcript file: VZCHAT_FILE, by default vzchat.txt in the current folder.
 * The host's own avatar name is VZCHAT_AVATAR, by default "Host". Players take part by
 * appending lines such as "ESP from Alice: $" or "Alice: Plum killed Body in Hall with the Rope".
 * Text is UTF-8 throughout; the program's string parameters arrive as char**.
 * Built with gcc into libvzdapi.so beside GetAClue.exe.
 */
#include <fcntl.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

static const char *setting(const char *name, const char *fallback)
{
    const char *value = getenv(name);
    return (value && *value) ? value : fallback;
}

static const char *transcript(void) { return setting("VZCHAT_FILE", "vzchat.txt"); }

static const char *text_of(char **s) { return (s && *s) ? *s : ""; }

/* Appends one line to the room; the room must be there (the file is never created here). */
static int append_line(const char *prefix, const char *sep, const char *text)
{
    int fd = open(transcript(), O_WRONLY | O_APPEND);
    if (fd < 0)
        return 0;
    size_t len = strlen(prefix) + strlen(sep) + strlen(text) + 2;
    char *line = malloc(len);
    if (!line) {
        close(fd);
        return 0;
    }
    snprintf(line, len, "%s%s%s\n", prefix, sep, text);
    ssize_t written = write(fd, line, strlen(line));
    free(line);
    close(fd);
    return written > 0;
}

int DapiStart(char **app_name) { (void)app_name; return 1; }

int DapiStop(void) { return 1; }

int DapiIsVZThere(void) { return access(transcript(), F_OK) == 0; }

int DapiSpeak(char **txt, int timeout)
{
    (void)timeout;
    return append_line(setting("VZCHAT_AVATAR", "Host"), ": ", text_of(txt));
}

int DapiESP(char **avatar, char **txt, int timeout)
{
    char prefix[512];
    (void)timeout;
    snprintf(prefix, sizeof prefix, "ESP to %s", text_of(avatar));
    return append_line(prefix, ": ", text_of(txt));
}

/* A fresh copy of the transcript's text, at most its last length-1 bytes; the caller frees it. */
char *DapiGetText(char **buffer, int length, int timeout)
{
    (void)buffer;
    (void)timeout;
    char *out = NULL;
    long size = 0, start = 0;
    FILE *f = fopen(transcript(), "rb");
    if (f && fseek(f, 0, SEEK_END) == 0 && (size = ftell(f)) >= 0) {
        if (length > 0 && size > length - 1)
            start = size - (length - 1);
        fseek(f, start, SEEK_SET);
        out = malloc(size - start + 1);
        if (out) {
            size_t got = fread(out, 1, size - start, f);
            out[got] = '\0';
            /* A cut in the middle of a UTF-8 character drops its remaining bytes. */
            size_t skip = 0;
            while (start > 0 && ((unsigned char)out[skip] & 0xC0) == 0x80)
                skip++;
            memmove(out, out + skip, got - skip + 1);
        }
    }
    if (f)
        fclose(f);
    return out ? out : strdup("");
}
