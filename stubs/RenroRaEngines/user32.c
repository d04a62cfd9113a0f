/* Stand-in for the user32 calls on the forms' path (GetWindowLongA, SetWindowLongA, SetParent), which
 * Linux doesn't have. It keeps, per window handle, the values that are set and the parent that is given;
 * the docking itself is done by the host's PMTabs stand-in. Mapped to by ESPRITRenroRaAddin.dll.config.
 * The forms declare hwnd, index and value as VB Long (64-bit). */
#include <stdint.h>
#include <stdlib.h>

typedef struct { int64_t hwnd, index, value; } Slot;
static Slot *slots;
static int nslots;

static Slot *slot(int64_t hwnd, int64_t index, int create)
{
    for (int i = 0; i < nslots; i++)
        if (slots[i].hwnd == hwnd && slots[i].index == index) return &slots[i];
    if (!create) return NULL;
    Slot *s = realloc(slots, sizeof *s * (nslots + 1));
    if (!s) return NULL;
    slots = s;
    slots[nslots] = (Slot){ hwnd, index, 0 };
    return &slots[nslots++];
}

/* The value last set at that index, 0 when none was. */
int64_t GetWindowLongA(int64_t hwnd, int64_t nIndex)
{
    Slot *s = slot(hwnd, nIndex, 0);
    return s ? s->value : 0;
}

/* Sets the value and returns the previous one. */
int64_t SetWindowLongA(int64_t hwnd, int64_t nIndex, int64_t dwNewLong)
{
    Slot *s = slot(hwnd, nIndex, 1);
    int64_t old = s ? s->value : 0;
    if (s) s->value = dwNewLong;
    return old;
}

/* Records the new parent and returns the previous one (0 when there was none). */
void *SetParent(void *hWndChild, void *hWndNewParent)
{
    Slot *s = slot((int64_t)(intptr_t)hWndChild, 0x7fffffff, 1); /* an index no caller uses */
    void *old = s ? (void *)(intptr_t)s->value : NULL;
    if (s) s->value = (int64_t)(intptr_t)hWndNewParent;
    return old;
}
