/* Stand-in for the two user32 entry points that FormPrincipal's title bar calls, built as a library
 * named user32.DLL beside SydeRia.exe, where Mono finds it first. On Windows they start the window
 * drag; here they do nothing, so hovering the bar no longer ends the program. */
void ReleaseCapture(void) {}
void SendMessage(void *hWnd, int wMsg, int wParam, int lParam) {}
