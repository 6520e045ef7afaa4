/* Stand-in for Windows' user32.dll, built off Windows as libuser32.so beside the exe: the calls
   the program declares (caret, scrolling, minimising, cursor) do nothing and return 0. */
#define NOOP(f) long f(void) { return 0; }
NOOP(HideCaret) NOOP(SendMessage) NOOP(SendMessageA) NOOP(SendMessageW) NOOP(ShowWindow) NOOP(SetCursorPos)
