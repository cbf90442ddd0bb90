/* Stand-in for Windows' user32, for running NextAction under Mono, where there is no user32.dll.
   It exports only the four functions that Common declares and reports success for each, doing
   nothing: no hotkey is registered, and the window is neither raised nor kept on top.
   On Windows the real user32 is used. */

int RegisterHotKey(void *hwnd, int id, unsigned int modifiers, unsigned int vkey) { return 1; }

int UnregisterHotKey(int hwnd, int id) { return 1; }

int SetWindowPos(void *hwnd, void *insertAfter, int x, int y, int cx, int cy, unsigned int flags) { return 1; }

int SetForegroundWindow(void *hwnd) { return 1; }
