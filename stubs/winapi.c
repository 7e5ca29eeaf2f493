/*
 * winapi.c - stand-in for the four Windows API functions that the punch kiosk declares
 * (frmTerminal.vb, usrTerminal.vb): user32 mouse_event, keybd_event, GetKeyState and
 * kernel32 Sleep. Windows' own DLLs can't be had under Mono on Linux; App.config maps
 * "user32" and "kernel32" to this library (libwinapi.so) on every system but Windows.
 * Tempus.vbproj builds it with gcc into the program's output folder.
 *
 * Sleep sleeps; keybd_event toggles the Num Lock state on each key press of VK_NUMLOCK,
 * which GetKeyState then reports in its low-order bit; mouse_event does nothing (there is
 * no mouse to drive). The integer widths follow the VB Declare statements.
 */
#include <stdint.h>
#include <time.h>

#define VK_NUMLOCK 0x90
#define KEYEVENTF_KEYUP 0x2

static int numlock_on = 0;

void Sleep(int32_t dwMilliseconds)
{
    struct timespec ts;
    ts.tv_sec = dwMilliseconds / 1000;
    ts.tv_nsec = (dwMilliseconds % 1000) * 1000000L;
    nanosleep(&ts, NULL);
}

void keybd_event(uint8_t bVk, uint8_t bScan, int32_t dwFlags, intptr_t dwExtraInfo)
{
    if (bVk == VK_NUMLOCK && !(dwFlags & KEYEVENTF_KEYUP))
        numlock_on = !numlock_on;
}

int16_t GetKeyState(int32_t nVirtKey)
{
    return (nVirtKey == VK_NUMLOCK && numlock_on) ? 1 : 0;
}

void mouse_event(int32_t dwFlags, int32_t dx, int32_t dy, int32_t cButtons, int32_t dwExtraInfo)
{
}
