/* Stand-in for the Windows window manager calls Module1 declares (user32 SendMessageA,
   ReleaseCapture, SetWindowRgn; gdi32 CreateRoundRectRgn). Mono has no user32/gdi32: the
   program's App.config maps both names here by dllmap. Each call does nothing and returns 0. */
int SendMessageA(int hwnd, int msg, int wparam, int lparam) { return 0; }
void ReleaseCapture(void) { }
int CreateRoundRectRgn(int x1, int y1, int x2, int y2, int x3, int y3) { return 0; }
int SetWindowRgn(void *hwnd, int hrgn, int redraw) { return 0; }
