/*
 * Stand-in for the one call the host makes into user32 (Form1_Load: GetWindow, to find a list
 * view's header window). Under Mono there is no Windows window tree, so this returns no window
 * (NULL), which the program's ListViewHeader takes as it is. Built into libuser32.so.
 */
#include <stddef.h>

void *GetWindow(void *hwnd, int cmd)
{
    (void)hwnd;
    (void)cmd;
    return NULL;
}
