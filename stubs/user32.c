/* Stand-in for the user32.dll calls that Form1 declares, for Linux only: built as libuser32.so
   beside norremex.exe, where Mono finds it before its own user32 mapping, which lacks these.
   There is no caret to hide here, and no screen saver runs under Xvfb. */

int HideCaret(void *hwnd) { return 1; }

int ShowCaret(void *hwnd) { return 1; }

/* SPI_GETSCREENSAVERRUNNING (114) is the only action asked: never running. */
int SystemParametersInfo(unsigned action, unsigned param, int *value, unsigned winini)
{
    if (action != 114 || value == 0)
        return 0;
    *value = 0;
    return 1;
}
