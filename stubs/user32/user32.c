/*
 * Stand-in for the Windows user32/kernel32 entry points the messenger (001_WebReference) declares,
 * for running it under Mono on Linux, where those DLLs do not exist. The messenger's
 * "Alvivio Messenger.exe.config" maps user32 and kernel32 to this library with <dllmap>.
 * Each function does nothing and returns what the Windows call returns when it succeeds
 * (or "no window" / "key not pressed"), so the code runs as written.
 * Build: gcc -shared -fPIC -O2 -o libuser32stub.so user32.c
 */

/* user32: ends a mouse capture (title-bar drag and resize in ControlDrag/ControlResize). */
int ReleaseCapture(void) { return 1; }

/* user32: the message that follows ReleaseCapture (WM_NCLBUTTONDOWN) and WM_PASTE are ignored. */
int SendMessageA(int hWnd, int wMsg, int wParam, int lParam) { return 0; }

/* user32: window styles are not changed; 0 is the previous style. */
int SetWindowLongA(int hWnd, int nIndex, int dwNewLong) { return 0; }

/* user32: no flashing; 0 means the window was not active before. */
int FlashWindow(int hWnd, int bInvert) { return 0; }

/* user32: no foreground window is known. */
int GetForegroundWindow(void) { return 0; }

/* user32: the window is not brought forward; 1 means success. */
int SetForegroundWindow(int hWnd) { return 1; }

/* user32: no key is reported as pressed. */
short GetAsyncKeyState(int vKey) { return 0; }

/* kernel32: the working set is left as it is; 1 means success. */
int SetProcessWorkingSetSize(void *hProcess, int dwMinimumWorkingSetSize, int dwMaximumWorkingSetSize) { return 1; }
