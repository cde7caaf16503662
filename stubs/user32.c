/* Stand-in for user32's GetDesktopWindow, which Form1.vb imports from a Windows DLL that is not
   to be had here. There is no desktop window to hand out, so it returns no handle. */
long GetDesktopWindow(void) { return 0; }
