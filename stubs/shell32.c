/* Stand-in for the shell32 functions GarveTro calls for files dropped through the Windows shell.
   Nothing is ever dropped that way here: every call does nothing and answers 0. */
int DragAcceptFiles(void *hwnd, int accept) { return 0; }
int DragQueryFile(void *hdrop, int file, void *name, int size) { return 0; }
void DragFinish(void *hdrop) { }
