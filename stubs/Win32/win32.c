/* Stand-in for the few Windows DLL entries the program calls (winmm timeGetTime, user32 HideCaret and
   ReleaseCapture, kernel32 AttachConsole). Mono maps those DLL names here (GUITC1ver05's App.config, dllmap). */
#include <time.h>

/* Milliseconds from a fixed point, as winmm's timeGetTime. */
long long timeGetTime(void) { struct timespec t; clock_gettime(CLOCK_MONOTONIC, &t); return t.tv_sec * 1000LL + t.tv_nsec / 1000000; }

/* X11 text boxes of Mono draw their own caret; there is no Win32 caret to hide or mouse capture to release. */
int HideCaret(int hWnd) { return 1; }
long long ReleaseCapture(void) { return 1; }

/* A Mono process already writes to the console it was started from. */
int AttachConsole(unsigned int dwProcessId) { return 1; }
