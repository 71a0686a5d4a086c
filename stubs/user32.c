/* Stand-in for the user32 functions LanvaNia calls to reach the windows of other programs. There
   are no such windows here: FindWindow answers 0, so the programs are started with their file
   instead, and the other calls do nothing. */
int FindWindowW(void *className, void *windowName) { return 0; }
int SendMessageA(int hwnd, int msg, int wParam, int lParam) { return 0; }
int ShowWindow(int hwnd, short show) { return 0; }
int SetForegroundWindow(int hwnd) { return 0; }
