/* Stand-in for LockWindowUpdate of Windows' user32.dll, which Mono on Linux does not have.
   wipe.exe.config maps user32.dll to this library; the call succeeds and does nothing else. */
int LockWindowUpdate(void *window)
{
    (void)window;
    return 1;
}
