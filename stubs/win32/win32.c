/* Stand-in for the Windows DLLs the messenger calls (user32, ole32, oleaut32, gdi32, winmm),
   which Linux lacks. Each entry point does the plainest thing that lets the caller go on. */
#include <stdint.h>

/* user32 */
int32_t SetWindowLong(void *hWnd, int32_t nIndex, int32_t dwNewLong) { return 0; }
int32_t GetWindowLong(void *hWnd, int32_t nIndex) { return 0; }
int32_t FlashWindow(int32_t hWnd, int32_t bInvert) { return 0; }
int32_t ReleaseCapture(void) { return 1; }
intptr_t SendMessage(void *hWnd, int32_t Msg, intptr_t wParam, intptr_t lParam) { return 0; }

/* winmm: one speaker and one microphone that play and record nothing. A device's caps hold its
   name after 8 bytes of ids and version, in UTF-16 when the caller's structure is that wide. */
#include <string.h>
static int32_t DevCaps(int32_t Index, char *Caps, int32_t Size, const char *Name)
{
    int I;
    if (Index != 0) return 2; /* MMSYSERR_BADDEVICEID */
    memset(Caps, 0, Size);
    for (I = 0; Name[I]; I++) {
        if (Size >= 84) Caps[8 + 2 * I] = Name[I]; else Caps[8 + I] = Name[I];
    }
    return 0;
}
static char Device;
int32_t waveOutGetNumDevs(void) { return 1; }
int32_t waveInGetNumDevs(void) { return 1; }
int32_t waveOutGetDevCaps(int32_t Index, char *Caps, int32_t Size) { return DevCaps(Index, Caps, Size, "Stand-in Speaker"); }
int32_t waveInGetDevCaps(int32_t Index, char *Caps, int32_t Size) { return DevCaps(Index, Caps, Size, "Stand-in Microphone"); }
int32_t waveOutOpen(void **Handle, int32_t Id, void *Format, void *Callback, intptr_t Instance, int32_t Flags) { *Handle = &Device; return 0; }
int32_t waveInOpen(void **Handle, int32_t Id, void *Format, void *Callback, intptr_t Instance, int32_t Flags) { *Handle = &Device; return 0; }
int32_t waveOutPrepareHeader(void *Handle, void *Header, int32_t Size) { return 0; }
int32_t waveOutUnprepareHeader(void *Handle, void *Header, int32_t Size) { return 0; }
int32_t waveInPrepareHeader(void *Handle, void *Header, int32_t Size) { return 0; }
int32_t waveInUnprepareHeader(void *Handle, void *Header, int32_t Size) { return 0; }
int32_t waveOutWrite(void *Handle, void *Header, int32_t Size) { return 0; }
int32_t waveInAddBuffer(void *Handle, void *Header, int32_t Size) { return 0; }
int32_t waveInStart(void *Handle) { return 0; }
int32_t waveInStop(void *Handle) { return 0; }
int32_t waveInReset(void *Handle) { return 0; }
int32_t waveInClose(void *Handle) { return 0; }
int32_t waveOutPause(void *Handle) { return 0; }
int32_t waveOutRestart(void *Handle) { return 0; }
int32_t waveOutReset(void *Handle) { return 0; }
int32_t waveOutClose(void *Handle) { return 0; }
