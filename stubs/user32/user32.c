/* Plain stand-in for the user32.dll functions that the program declares (window redraw and
 * caret calls). Under Mono the controls draw themselves, so these calls have nothing to do:
 * they answer as Windows does when there is no such window. Mono reaches this library through
 * a dllmap in the calling assembly's .config. */
int SendMessageA(int hWnd, int msg, int wParam, int lParam) { return 0; }
int LockWindowUpdate(int hWnd) { return 0; }
int CreateCaret(void *hWnd, void *hBitmap, int width, int height) { return 0; }
int DestroyCaret(void) { return 0; }
int SetCaretPos(int x, int y) { return 0; }
int ShowCaret(void *hWnd) { return 0; }
int HideCaret(void *hWnd) { return 0; }
