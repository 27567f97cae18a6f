/* Stand-in for user32 on this host: GetDesktopWindow hands back a fixed,
 * non-zero handle for the desktop, which the shell stand-in accepts. */
int GetDesktopWindow(void)
{
    return 0x10010;
}
