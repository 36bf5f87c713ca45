/* Stand-in for the functions of Windows' User32.dll that the program calls, which Mono looks for as
   libUser32.so (and libuser32.so) next to the program. There is no system-wide hot key here: it keeps the
   registrations as Windows would, so a key taken by another id is refused and Unregister
   tells whether the id was registered; no key press ever reaches the program through it. */
#include <stdint.h>

#define MAX_KEYS 64

static struct { intptr_t hwnd; int id, mods, vk, used; } keys[MAX_KEYS];

int RegisterHotKey(intptr_t hwnd, int id, int mods, int vk)
{
    int i, free_slot = -1;
    for (i = 0; i < MAX_KEYS; i++) {
        if (!keys[i].used) { if (free_slot < 0) free_slot = i; continue; }
        if (keys[i].mods == mods && keys[i].vk == vk) return 0;
        if (keys[i].hwnd == hwnd && keys[i].id == id) return 0;
    }
    if (free_slot < 0) return 0;
    keys[free_slot].hwnd = hwnd; keys[free_slot].id = id;
    keys[free_slot].mods = mods; keys[free_slot].vk = vk; keys[free_slot].used = 1;
    return 1;
}

int UnregisterHotKey(intptr_t hwnd, int id)
{
    int i;
    for (i = 0; i < MAX_KEYS; i++)
        if (keys[i].used && keys[i].hwnd == hwnd && keys[i].id == id) { keys[i].used = 0; return 1; }
    return 0;
}

/* There is no native scroll bar behind a Mono control: the position reads as 0. */
typedef struct { unsigned int cbSize, fMask; int nMin, nMax; unsigned int nPage; int nPos, nTrackPos; } SCROLLINFO;

int GetScrollInfo(intptr_t hwnd, int bar, SCROLLINFO *si)
{
    si->nMin = si->nMax = si->nPos = si->nTrackPos = 0;
    si->nPage = 0;
    return 1;
}
