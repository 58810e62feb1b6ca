/* STAND-IN for Windows' user32.dll: the window-manager calls Dalneza declares (window drag,
 * focus, the glass controls' repaint message). There is no Windows window manager here, so each
 * call does nothing and returns 0. */
int ReleaseCapture(void) { return 0; }
long SendMessageA(void *hwnd, int msg, void *wparam, void *lparam) { return 0; }
long SetFocus(void *hwnd) { return 0; }
long SetForegroundWindow(void *hwnd) { return 0; }
