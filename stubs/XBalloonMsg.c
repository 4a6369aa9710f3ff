/*
 * Stand-in for two Windows DLLs that Functions.DisplayToolTip calls, built as one native library
 * (libXBalloonMsg.so) and reached through the dllmap entries in src/App.config:
 *   XBalloonMsgDll.dll  XBalloonMsgShow: shows no balloon; writes the title and the message to
 *                       standard error, where the person running the program sees them.
 *   user32.dll          GetParent: there is no window tree here, so it answers 0.
 * Only the called functions, with the parameters of the Declare statements.
 */
#include <stdio.h>

int XBalloonMsgShow(const char *title, const char *message, int hCtrl, int hParent, int hInstance,
                    int hIcon, int bUseBalloonTips, int nTimeOutSeconds, int pRect, int bSubclassParent)
{
    fprintf(stderr, "%s\n%s\n", title, message);
    fflush(stderr);
    return 1;
}

int GetParent(int hwnd)
{
    return 0;
}
