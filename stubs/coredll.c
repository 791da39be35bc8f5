/* Stand-in for coredll.dll, the Windows Mobile system library. It answers the calls that the
   program declares and says on stderr what it was asked; no window or device is touched. */
#include <stdio.h>

/* No Pocket Outlook runs here, so no window is ever found. */
int FindWindow(const char *className, const char *windowName)
{
    fprintf(stderr, "coredll: FindWindow(\"%s\", \"%s\"): no such window\n", className, windowName);
    return 0;
}

int PostMessage(int hWnd, int msg, int wParam, int lParam)
{
    fprintf(stderr, "coredll: PostMessage(%d, 0x%x, %d, %d): nothing posted\n", hWnd, msg, wParam, lParam);
    return 0;
}

void GwesPowerOffSystem(void)
{
    fprintf(stderr, "coredll: GwesPowerOffSystem: the device is switched off\n");
}
