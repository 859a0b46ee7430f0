/* Stand-in for Windows' keyboard input (user32 keybd_event): Form1 declares it from
   "User32.dll", which vbt001.exe.config maps to this library under Mono. It sends no key; it
   writes each call (key, scan code, flags) to standard error. */
#include <stdio.h>

void keybd_event(unsigned char bVk, unsigned char bScan, unsigned int dwFlags, unsigned int dwExtraInfo)
{
    fprintf(stderr, "keybd_event key=0x%02X scan=%u flags=0x%X\n", bVk, bScan, dwFlags);
    fflush(stderr);
}
