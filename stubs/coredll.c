/* Stand-in for Windows CE's coredll.dll: not the real library. It holds the two calls that the
   program declares and hands each to the phone stand-in (Phone.vb), which registers itself here.
   Built by Stubs.vbproj into libcoredll.so, the name under which Mono finds "coredll.dll". */
#include <stdint.h>

typedef void (*phone_call)(int call, intptr_t handle, int value);

static phone_call phone;

void RegisterPhone(phone_call callback)
{
    phone = callback;
}

void keybd_event(unsigned char bVk, unsigned char bScan, int dwFlags, int dwExtraInfo)
{
    if (phone)
        phone(1, bVk, dwFlags);
}

int ShowWindow(intptr_t hWnd, int nCmdShow)
{
    if (phone)
        phone(2, hWnd, nCmdShow);
    return 1;
}
