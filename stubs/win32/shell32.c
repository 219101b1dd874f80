/*
 * Stand-in for shell32.dll (Windows) on Linux/Mono: built as libshell32.so beside the program.
 * Exports only the functions the programs call:
 *   SHGetFolderPath - maps the folder id the code asks for (CSIDL_PERSONAL, from
 *     Environment.SpecialFolder.Personal/MyDocuments) to this machine's folder,
 *     creating the folder when CSIDL_FLAG_CREATE (0x8000) is given;
 *   SHAppBarMessage - application desktop toolbars do not exist here: reports success and leaves
 *     the proposed position as it is.
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>

#define S_OK 0
#define E_FAIL ((int)0x80004005)
#define CSIDL_FLAG_CREATE 0x8000
#define MAX_PATH 260

int SHGetFolderPath(intptr_t hwnd, int csidl, intptr_t token, unsigned int flags, char *path)
{
    const char *home = getenv("HOME");
    char buf[4096];

    (void)hwnd; (void)token; (void)flags;
    if (!path) return E_FAIL;
    path[0] = 0;
    if (!home) home = "/";
    switch (csidl & 0xFF) {
    case 0x05: /* CSIDL_PERSONAL (My Documents): the home folder, as Mono's Environment.SpecialFolder.Personal */
        snprintf(buf, sizeof buf, "%s", home);
        break;
    default:
        return E_FAIL;
    }
    if (csidl & CSIDL_FLAG_CREATE) mkdir(buf, 0777);
    if (strlen(buf) >= MAX_PATH) return E_FAIL;
    strcpy(path, buf);
    return S_OK;
}

/* APPBARDATA as the Visual Basic Data structure lays it out: cbSize, hWnd, callback, edge, RECT, lParam. */
typedef struct {
    unsigned int cbSize;
    intptr_t hWnd;
    unsigned int uCallbackMessage;
    unsigned int uEdge;
    int left, top, right, bottom;
    int lParam;
} APPBARDATA;

uintptr_t SHAppBarMessage(unsigned int message, APPBARDATA *data)
{
    (void)message; (void)data;
    return 1;
}
