/* Stand-in for hhctrl.ocx's HtmlHelpA, the HTML Help viewer that the add-in's help class calls for
 * its .chm file. It shows nothing and answers as the viewer does: the handle of the help window
 * when the help file (the part of the name before "::" or ">") can be read, and 0 when it can't.
 * '\' is a path separator, and a name that does not exist
 * as written is looked up without regard to case. */
#include <stdio.h>
#include <string.h>
#include "winpath.h"

#define HELP_WINDOW 0x484850 /* the handle given for the (unshown) help window */

int HtmlHelpA(void *hwnd, const char *file, int command, int data)
{
    char name[4096], path[4096];
    (void)hwnd; (void)command; (void)data;
    if (!file) return 0;
    snprintf(name, sizeof name, "%s", file);
    char *cut = strstr(name, "::");
    if (cut) *cut = 0;
    if ((cut = strchr(name, '>'))) *cut = 0;
    unix_path(name, path, sizeof path);
    FILE *f = fopen(path, "rb");
    if (!f) return 0;
    fclose(f);
    return HELP_WINDOW;
}
