/*
 * Stand-in for the Windows DLL calls the project declares (kernel32, advapi32, user32, shell32),
 * for running under Mono on machines without Windows. Mono maps the DLL names to this library
 * with the <dllmap> entries in BaseTools.dll.config and UOTemplateEditor.exe.config.
 * Built by the project's build with gcc on non-Windows only.
 *
 * - Sleep waits; CloseHandle, SetWindowPos and DestroyIcon report success (under Mono an icon
 *   handle belongs to Mono's own drawing library, which frees it).
 * - LogonUser always refuses: Windows sign-in is not rebuilt here.
 * - SHAddToRecentDocs records nothing: there is no shell recent-documents list.
 * - FindWindow, SendMessage, GetWindowTextLength, GetWindowText stand in for the game client and
 *   its UOAssist helper window ("UOASSIST-TP-MSG-WND"), answering from the plain text character
 *   file named by the environment variable UOASSIST_STANDIN. One "key = value" per line:
 *     name = Bob
 *     realm = Atlantic
 *     str = 100
 *     int = 25
 *     dex = 100
 *     <skill id> = <skill value>     (for example "40 = 100.5")
 *   Without that variable there is no helper window: FindWindow returns 0.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <stdint.h>
#include <ctype.h>
#include <time.h>

#define WM_USER 0x400
/* Message numbers of the published UOAssist API. */
#define UOA_REGISTER (WM_USER + 200)
#define UOA_GET_SKILL (WM_USER + 203)
#define UOA_GET_STAT (WM_USER + 204)
#define UOA_GET_UO_HWND (WM_USER + 213)

#define HELPER_WND 0x4C8
#define CLIENT_WND 0x4C9

void Sleep(int64_t ms)
{
    struct timespec t;
    t.tv_sec = ms / 1000;
    t.tv_nsec = (ms % 1000) * 1000000L;
    while (nanosleep(&t, &t) != 0)
        ;
}

int CloseHandle(intptr_t handle)
{
    return 1;
}

int LogonUser(const char *user, const char *domain, const char *password, int type, int provider, intptr_t *token)
{
    if (token)
        *token = 0;
    return 0;
}

int SetWindowPos(intptr_t wnd, intptr_t after, int x, int y, int cx, int cy, unsigned int flags)
{
    return 1;
}

int DestroyIcon(intptr_t icon)
{
    return 1;
}

void SHAddToRecentDocs(unsigned int flags, const void *path)
{
}

/* Finds "key = value" in the character file; copies the value into out. Returns 1 if found. */
static int read_value(const char *key, char *out, size_t size)
{
    const char *file = getenv("UOASSIST_STANDIN");
    char line[512];
    int found = 0;
    FILE *f;
    if (!file || !(f = fopen(file, "r")))
        return 0;
    while (!found && fgets(line, sizeof line, f)) {
        char *eq = strchr(line, '=');
        char *k = line, *v, *end;
        if (!eq)
            continue;
        *eq = 0;
        v = eq + 1;
        while (isspace((unsigned char)*k)) k++;
        end = k + strlen(k);
        while (end > k && isspace((unsigned char)end[-1])) *--end = 0;
        while (isspace((unsigned char)*v)) v++;
        end = v + strlen(v);
        while (end > v && isspace((unsigned char)end[-1])) *--end = 0;
        if (strcasecmp(k, key) == 0) {
            snprintf(out, size, "%s", v);
            found = 1;
        }
    }
    fclose(f);
    return found;
}

/* "100.5" (or "100,5") in tenths: 1005. Read by hand, not by the C locale. */
static intptr_t tenths(const char *v)
{
    const char *d = strpbrk(v, ".,");
    intptr_t n = atoi(v) * 10;
    if (d && isdigit((unsigned char)d[1]))
        n += d[1] - '0';
    return n;
}

static void client_title(char *out, size_t size)
{
    char name[128] = "", realm[128] = "";
    read_value("name", name, sizeof name);
    read_value("realm", realm, sizeof realm);
    snprintf(out, size, "Ultima Online - %s (%s)", name, realm);
}

int FindWindow(const char *className, const char *windowName)
{
    const char *file = getenv("UOASSIST_STANDIN");
    FILE *f;
    if (!className || strcmp(className, "UOASSIST-TP-MSG-WND") != 0 || !file || !(f = fopen(file, "r")))
        return 0;
    fclose(f);
    return HELPER_WND;
}

intptr_t SendMessage(intptr_t wnd, unsigned int msg, intptr_t wParam, intptr_t lParam)
{
    static const char *stats[] = { "str", "int", "dex" };
    char key[32], value[128];
    if ((int)wnd != HELPER_WND)
        return 0;
    switch (msg) {
    case UOA_REGISTER:
        return 1;
    case UOA_GET_UO_HWND:
        return CLIENT_WND;
    case UOA_GET_STAT:
        if ((int)wParam < 0 || (int)wParam > 2 || !read_value(stats[(int)wParam], value, sizeof value))
            return 0;
        return atoi(value);
    case UOA_GET_SKILL:
        snprintf(key, sizeof key, "%d", (int)wParam);
        if (!read_value(key, value, sizeof value))
            return 0;
        return tenths(value);
    }
    return 0;
}

int GetWindowTextLength(intptr_t wnd)
{
    char title[300];
    if ((int)wnd != CLIENT_WND)
        return 0;
    client_title(title, sizeof title);
    return (int)strlen(title);
}

int GetWindowText(intptr_t wnd, char *text, int max)
{
    char title[300];
    if ((int)wnd != CLIENT_WND || max <= 0)
        return 0;
    client_title(title, sizeof title);
    snprintf(text, (size_t)max, "%s", title);
    return (int)strlen(text);
}
