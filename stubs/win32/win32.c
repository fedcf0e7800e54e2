/* Stand-in for the Windows DLLs the messenger calls (user32, ole32, oleaut32, gdi32, winmm),
   which Linux lacks. Each entry point does the plainest thing that lets the caller go on. */
#define _GNU_SOURCE
#include <stdint.h>

/* user32 */
int32_t SetWindowLong(void *hWnd, int32_t nIndex, int32_t dwNewLong) { return 0; }
int32_t GetWindowLong(void *hWnd, int32_t nIndex) { return 0; }
int32_t FlashWindow(int32_t hWnd, int32_t bInvert) { return 0; }
int32_t ReleaseCapture(void) { return 1; }
intptr_t SendMessage(void *hWnd, int32_t Msg, intptr_t wParam, intptr_t lParam);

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

/* ole32 and the rich edit's OLE interface: every COM object handed out is the same minimal one,
   whose methods answer success; its fourth method (GetClientSite for IRichEditOle) hands the
   object out again through its argument. Nothing is drawn into the text. */
typedef struct { void **Table; } ComObject;
static ComObject Object;
static int32_t QueryInterface(ComObject *This, void *Iid, void **Out) { *Out = This; return 0; }
static uint32_t AddRef(ComObject *This) { return 1; }
static int32_t Success(void) { return 0; }
static int32_t HandOut(ComObject *This, void **Out) { if (Out) *Out = &Object; return 0; }
static void *Methods[40] = { (void *)QueryInterface, (void *)AddRef, (void *)AddRef, (void *)HandOut };
static ComObject *Get(void)
{
    int I;
    for (I = 4; I < 40; I++) Methods[I] = (void *)Success;
    Object.Table = Methods;
    return &Object;
}

#define EM_GETOLEINTERFACE 0x43C
intptr_t SendMessage(void *hWnd, int32_t Msg, intptr_t wParam, intptr_t lParam)
{
    /* Mono hands the interface back as the return value, whatever PreserveSig says. */
    if (Msg == EM_GETOLEINTERFACE) return (intptr_t)Get();
    return 0;
}
int32_t CreateILockBytesOnHGlobal(void *hGlobal, int32_t Delete, void **Out) { *Out = Get(); return 0; }
int32_t StgCreateDocfileOnILockBytes(void *Bytes, uint32_t Mode, uint32_t Reserved, void **Out) { *Out = Get(); return 0; }
int32_t OleCreateStaticFromData(void *Data, void *Iid, uint32_t Render, void *Format, void *Site, void *Storage, void **Out) { *Out = Get(); return 0; }
int32_t OleSetContainedObject(void *Unknown, int32_t Contained) { return 0; }

/* gdi32: a screen whose picture is blank. Device contexts are small numbers that remember the
   object selected into them. A bitmap handle is what this system's GDI+ (libgdiplus) takes for
   one, a GpBitmap; the caller keeps handles in 32 bits, so the bitmap's header is copied into
   memory below 2 GB and the handle points there. */
#include <dlfcn.h>
#include <malloc.h>
#include <sys/mman.h>
static int32_t Selected[64];
static int32_t NextDC;
static void *GdiPlus(const char *Name)
{
    void *Library = dlopen("libgdiplus.so.0", RTLD_NOW);
    return Library ? dlsym(Library, Name) : 0;
}
int32_t CreateDCA(const char *Driver, const char *Name, const char *Output, void *Init) { NextDC = NextDC % 63 + 1; Selected[NextDC] = 0; return NextDC; }
int32_t CreateCompatibleDC(int32_t DC) { return CreateDCA(0, 0, 0, 0); }
int32_t DeleteDC(int32_t DC) { return 1; }
int32_t GetDeviceCaps(int32_t DC, int32_t Index) { return Index == 8 ? 1024 : Index == 10 ? 768 : 0; } /* HORZRES, VERTRES */
int32_t SelectObject(int32_t DC, int32_t Object) { int32_t Old = Selected[DC & 63]; Selected[DC & 63] = Object; return Old; }
int32_t BitBlt(int32_t Target, int32_t X, int32_t Y, int32_t Width, int32_t Height, int32_t Source, int32_t SourceX, int32_t SourceY, int32_t Operation) { return 1; }
int32_t CreateCompatibleBitmap(int32_t DC, int32_t Width, int32_t Height)
{
    int32_t (*Create)(int32_t, int32_t, int32_t, int32_t, void *, void **) = GdiPlus("GdipCreateBitmapFromScan0");
    void *Bitmap = 0;
    char *Low;
    if (!Create || Create(Width, Height, 0, 0x22009 /* 32bpp RGB */, 0, &Bitmap) != 0) return 0;
    Low = mmap(0, 4096, PROT_READ | PROT_WRITE, MAP_PRIVATE | MAP_ANONYMOUS | MAP_32BIT, -1, 0);
    if (Low == MAP_FAILED) return 0;
    memcpy(Low + sizeof(void *), Bitmap, malloc_usable_size(Bitmap) < 4000 ? malloc_usable_size(Bitmap) : 4000);
    *(void **)Low = Bitmap;
    return (int32_t)(intptr_t)(Low + sizeof(void *));
}
int32_t DeleteObject(int32_t Object)
{
    int32_t (*Dispose)(void *) = GdiPlus("GdipDisposeImage");
    char *Low = (char *)(intptr_t)Object - sizeof(void *);
    if (!Object) return 0;
    if (Dispose) Dispose(*(void **)Low);
    munmap(Low, 4096);
    return 1;
}
