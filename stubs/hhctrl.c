/* Stand-in for hhctrl.ocx (HTML Help) on this host: the help viewer is a host
 * program, so HtmlHelpA reports the help file it was asked to show and answers
 * with a non-zero window handle, as the viewer does when it opens. */
#include <stdio.h>

int HtmlHelpA(int hwnd, const char *file, int command, int data)
{
    (void)hwnd; (void)data;
    fprintf(stderr, "HtmlHelpA: command %d %s\n", command, file ? file : "");
    return 1;
}
