/*
 * Stand-in for user32.dll (Windows) on Linux/Mono: built as libuser32.so beside the program.
 * Exports only the functions the programs call. There is no Windows window manager here, so the
 * window, clipboard-chain, keyboard-state, cursor and hotkey calls report success and change
 * nothing; GetForegroundWindow reports that no other window is known (0) and GetWindowTextW an
 * empty title.
 */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

intptr_t SendMessage(intptr_t hwnd, unsigned int msg, intptr_t wparam, intptr_t lparam)
{
    (void)hwnd; (void)msg; (void)wparam; (void)lparam;
    return 0;
}

/* The Unicode form (Tellenia NativeMethods: EM_SETCUEBANNER); the cue banner is not drawn. */
intptr_t SendMessageW(intptr_t hwnd, unsigned int msg, intptr_t wparam, intptr_t lparam)
{
    return SendMessage(hwnd, msg, wparam, lparam);
}

/* No window is known, so its title is empty. */
int GetWindowTextW(intptr_t hwnd, uint16_t *text, int maxCount)
{
    (void)hwnd;
    if (text && maxCount > 0) text[0] = 0;
    return 0;
}

int GetKeyboardState(unsigned char *state) { (void)state; return 1; }
int SetKeyboardState(unsigned char *state) { (void)state; return 1; }

intptr_t GetForegroundWindow(void) { return 0; }
int SetForegroundWindow(intptr_t hwnd) { (void)hwnd; return 1; }

intptr_t SetClipboardViewer(intptr_t hwnd) { (void)hwnd; return 0; }
int ChangeClipboardChain(intptr_t hwnd, intptr_t next) { (void)hwnd; (void)next; return 1; }

intptr_t LoadCursor(intptr_t instance, intptr_t name) { (void)instance; (void)name; return 0; }
intptr_t SetCursor(intptr_t cursor) { (void)cursor; return 0; }

int RegisterHotKey(intptr_t hwnd, int id, unsigned int modifiers, unsigned int key)
{
    (void)hwnd; (void)id; (void)modifiers; (void)key;
    return 1;
}

int UnregisterHotKey(intptr_t hwnd, int id) { (void)hwnd; (void)id; return 1; }

/*
 * Each call gets a new number in the range Windows gives registered messages (0xC000-0xFFFF).
 * The caller (ApplicationBar.rwm) passes its String ByRef, so a pointer to the UTF-16 text
 * arrives; Mono frees whatever that pointer holds after the call, so it is given a copy of its own.
 */
unsigned int RegisterWindowMessage(uint16_t **name)
{
    static unsigned int next = 0xC000;
    size_t n = 0;
    uint16_t *copy;

    if (name && *name) {
        while ((*name)[n]) n++;
        copy = malloc((n + 1) * sizeof(uint16_t));
        if (copy) {
            memcpy(copy, *name, (n + 1) * sizeof(uint16_t));
            *name = copy;
        }
    }
    return next < 0xFFFF ? next++ : next;
}
