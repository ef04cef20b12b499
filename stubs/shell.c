/* Stands in for the Windows shell on Linux: built as libuser32.so and libSHELL32.so, it answers the
   FindWindow and SHAppBarMessage calls of frmsettings.vb. The taskbar's rectangle comes from the
   environment variable TASKBAR_RECT, "left,top,right,bottom" in pixels. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

typedef struct { int32_t left, top, right, bottom; } RECT;

/* The layout of frmsettings.APPBARDATA; its Boolean lParam is marshalled as a 4-byte BOOL. */
typedef struct {
    int32_t cbSize;
    void *hWnd;
    int32_t uCallbackMessage;
    int32_t uEdge;
    RECT rc;
    int32_t lParam;
} APPBARDATA;

#define ABM_GETTASKBARPOS 5

void *FindWindow(const char *lpClassName, const char *lpWindowName)
{
    (void)lpWindowName;
    return lpClassName && strcmp(lpClassName, "Shell_TrayWnd") == 0 ? (void *)1 : NULL;
}

int32_t SHAppBarMessage(int32_t dwMessage, APPBARDATA *pData)
{
    const char *value = getenv("TASKBAR_RECT");
    RECT rc;
    if (dwMessage != ABM_GETTASKBARPOS || !value ||
        sscanf(value, "%d,%d,%d,%d", &rc.left, &rc.top, &rc.right, &rc.bottom) != 4)
        return 0;
    pData->rc = rc;
    return 1;
}
