/* Stand-in for the Windows DLL functions that Form1 declares: kernel32's GlobalAddAtomA and
 * GlobalDeleteAtom, user32's RegisterHotKey and UnregisterHotKey. The build compiles it into
 * libwinapi.so beside the program, and App.config maps both DLL names to it under Mono.
 * It watches no keyboard: pressing a hotkey is Windows' part; tests deliver WM_HOTKEY to the form. */
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define MAX_ATOMS 0x3FFF

static char *atom_names[MAX_ATOMS];
static int atom_refs[MAX_ATOMS];

/* The same string (in any case) gives the same atom; distinct strings get distinct atoms
 * from 0xC000 up. 0 when the table is full. */
int GlobalAddAtomA(const char *name)
{
    int free_slot = -1;
    for (int i = 0; i < MAX_ATOMS; i++) {
        if (atom_refs[i] > 0 && strcasecmp(atom_names[i], name) == 0) {
            atom_refs[i]++;
            return 0xC000 + i;
        }
        if (atom_refs[i] == 0 && free_slot < 0)
            free_slot = i;
    }
    if (free_slot < 0)
        return 0;
    free(atom_names[free_slot]);
    atom_names[free_slot] = strdup(name);
    atom_refs[free_slot] = 1;
    return 0xC000 + free_slot;
}

/* Drops one reference to the atom; returns 0 as Windows does on success. */
int GlobalDeleteAtom(int atom)
{
    int i = atom - 0xC000;
    if (i < 0 || i >= MAX_ATOMS || atom_refs[i] == 0)
        return atom;
    atom_refs[i]--;
    return 0;
}

int RegisterHotKey(void *hwnd, int id, unsigned int modifiers, unsigned int vk)
{
    return 1;
}

int UnregisterHotKey(void *hwnd, int id)
{
    return 1;
}
