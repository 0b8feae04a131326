/* Stand-in for vzdapi.dll, the VZones chat client's native library, which can't be had here.
   The chat is kept as a transcript: a text file, vzchat.txt in the working folder or the file
   that VZCHAT names, one message a line ending in LF. The chat is "running" while that file
   exists. Players are played by appending lines such as "ESP from Ann: cat" to it. Mono loads
   it as libvzdapi.so beside Solvevio.exe for Lib "vzdapi.dll". */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

static const char *transcript(void)
{
    const char *path = getenv("VZCHAT");
    return path && *path ? path : "vzchat.txt";
}

static int append_line(const char *head, const char *txt)
{
    FILE *f;
    if (access(transcript(), F_OK) != 0 || (f = fopen(transcript(), "a")) == NULL)
        return 0;
    fprintf(f, "%s: %s\n", head, txt ? txt : "");
    fclose(f);
    return 1;
}

int DapiIsVZThere(void)
{
    return access(transcript(), F_OK) == 0;
}

int DapiStart(const char *app)
{
    (void)app;
    return DapiIsVZThere();
}

int DapiStop(void)
{
    return 0;
}

/* The host's own lines are said under the avatar name that VZAVATAR gives, Host by default. */
int DapiSpeak(const char *txt, int timeout)
{
    const char *avatar = getenv("VZAVATAR");
    (void)timeout;
    return append_line(avatar && *avatar ? avatar : "Host", txt);
}

int DapiESP(const char *avatar, const char *txt, int timeout)
{
    char head[512];
    (void)timeout;
    snprintf(head, sizeof head, "ESP to %s", avatar ? avatar : "");
    return append_line(head, txt);
}

/* Returns at most the last length - 1 characters of the chat, newly allocated, since Mono
   frees the string it gets back. */
char *DapiGetText(const char *buffer, int length, int timeout)
{
    FILE *f = fopen(transcript(), "rb");
    long size = 0, keep = length > 1 ? length - 1 : 0;
    char *text;
    size_t got = 0;
    (void)buffer;
    (void)timeout;
    if (f && fseek(f, 0, SEEK_END) == 0 && (size = ftell(f)) > 0) {
        if (keep > size)
            keep = size;
        fseek(f, size - keep, SEEK_SET);
    } else {
        keep = 0;
    }
    text = malloc(keep + 1);
    if (f) {
        if (text)
            got = fread(text, 1, keep, f);
        fclose(f);
    }
    if (text)
        text[got] = '\0';
    return text;
}
