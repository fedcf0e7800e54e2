/* Stand-in for the Windows DLLs the messenger calls (user32, ole32, oleaut32, gdi32, winmm),
   which Linux lacks. Each entry point does the plainest thing that lets the caller go on. */
#include <stdint.h>

/* user32 */
int32_t SetWindowLong(void *hWnd, int32_t nIndex, int32_t dwNewLong) { return 0; }
int32_t GetWindowLong(void *hWnd, int32_t nIndex) { return 0; }
int32_t FlashWindow(int32_t hWnd, int32_t bInvert) { return 0; }
int32_t ReleaseCapture(void) { return 1; }
intptr_t SendMessage(void *hWnd, int32_t Msg, intptr_t wParam, intptr_t lParam) { return 0; }
