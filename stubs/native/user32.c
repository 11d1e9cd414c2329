/*
 * Stand-in for the Windows DLL user32: SendMessageA, which the program declares only to set the
 * cue banner (EM_SETCUEBANNER, grey hint text) of date text boxes (DORTELOR/src/C_BasicInfo.vb).
 * Window messages do not exist under Mono on Linux and the hint is cosmetic: nothing is done and
 * 0 (message not handled) is returned.
 */
#include <stdint.h>

__attribute__((visibility("default")))
intptr_t SendMessageA(void *hWnd, int msg, intptr_t wParam, const void *lParam)
{
    (void)hWnd;
    (void)msg;
    (void)wParam;
    (void)lParam;
    return 0;
}
