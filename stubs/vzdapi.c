/*
 * Stand-in for vzdapi.dll, the world client's Windows DLL, which can't be had here.
 * It is not the world client: it keeps the client's text window as the text file
 * vzchat.txt in the working directory. The client counts as running while that file
 * exists. Speech and ESP are appended to it as lines; players and the world's system
 * messages are played by appending lines to it by hand, as the client shows them, e.g.
 * "ESP from Bob: 7" or "<system>: You've received 100 tokens from Ann Lee."
 * Built as libvzdapi.so beside 21Hoster.exe, where Mono finds it for "vzdapi.dll".
 */
#include <stdio.h>
#include <stdlib.h>
#include <unistd.h>

#define CHAT_FILE "vzchat.txt"

static int append_line(const char *prefix, const char *name, const char *txt)
{
    FILE *f = fopen(CHAT_FILE, "a");
    if (f == NULL)
        return 0;
    fprintf(f, "%s%s: %s\n", prefix, name ? name : "", txt ? txt : "");
    fclose(f);
    return 1;
}

int DapiStart(const char *app_name)
{
    (void)app_name;
    return 1;
}

int DapiStop(void)
{
    return 0;
}

int DapiIsVZThere(void)
{
    return access(CHAT_FILE, F_OK) == 0;
}

int DapiSpeak(const char *txt, int timeout)
{
    (void)timeout;
    return append_line("", "Host", txt);
}

int DapiESP(const char *avatar, const char *txt, int timeout)
{
    (void)timeout;
    return append_line("ESP to ", avatar, txt);
}

/* Returns the window's text, at most length - 1 bytes of it: the newest when it is longer.
 * The caller's marshaller frees the returned copy. */
char *DapiGetText(const char *buffer, int length, int timeout)
{
    FILE *f = fopen(CHAT_FILE, "rb");
    long size = 0, keep;
    char *text;
    (void)buffer;
    (void)timeout;
    if (length < 1)
        length = 1;
    if (f != NULL) {
        fseek(f, 0, SEEK_END);
        size = ftell(f);
    }
    keep = size < length - 1 ? size : length - 1;
    text = malloc(keep + 1);
    if (f != NULL) {
        fseek(f, size - keep, SEEK_SET);
        keep = (long)fread(text, 1, keep, f);
        fclose(f);
    }
    text[keep] = '\0';
    return text;
}
