/* Stand-in for user32's SendMessageW as PL2260+ uses it (frmSerMon.vb, frmHexEdit1.vb): the
   EM_GETSCROLLPOS / EM_SETSCROLLPOS pair that keeps two text boxes scrolled together. Under Mono
   there is no Win32 edit control behind the handle, so the scroll position of each handle is
   kept here: SET stores it and GET answers the last one stored. */
#include <stdint.h>

#define EM_GETSCROLLPOS 0x04DD
#define EM_SETSCROLLPOS 0x04DE
#define SLOTS 64

typedef struct { int x, y; } point;
static struct { intptr_t hwnd; point pos; } slots[SLOTS];

static point *slot_for(intptr_t hwnd)
{
    for (int i = 0; i < SLOTS; i++)
        if (slots[i].hwnd == hwnd) return &slots[i].pos;
    for (int i = 0; i < SLOTS; i++)
        if (slots[i].hwnd == 0) { slots[i].hwnd = hwnd; return &slots[i].pos; }
    return &slots[0].pos;
}

int SendMessageW(intptr_t hwnd, int msg, int wparam, point *lparam)
{
    (void)wparam;
    if (!lparam) return 0;
    if (msg == EM_GETSCROLLPOS) { *lparam = *slot_for(hwnd); return 1; }
    if (msg == EM_SETSCROLLPOS) { *slot_for(hwnd) = *lparam; return 1; }
    return 0;
}
