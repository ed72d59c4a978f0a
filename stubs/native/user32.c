/* Stand-in for user32.dll's WinHelpA, the Windows Help viewer that the add-in's help class calls
 * for a help file that is not a .chm. It shows nothing and answers as the viewer does: TRUE when
 * it would open the help file (any command on a file that can be read, and HELP_QUIT always),
 * FALSE otherwise. '\' is a path separator, and a name that does not exist
 * as written is looked up without regard to case. */
#include <stdio.h>
#include "winpath.h"

#define HELP_QUIT 2

int WinHelpA(int hwnd, const char *file, int command, int data)
{
    char path[4096];
    (void)hwnd; (void)data;
    if (command == HELP_QUIT) return 1;
    if (!file) return 0;
    unix_path(file, path, sizeof path);
    FILE *f = fopen(path, "rb");
    if (!f) return 0;
    fclose(f);
    return 1;
}
