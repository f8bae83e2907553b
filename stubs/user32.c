/* Stand-in for the two USER32 calls that every screen's Load makes to hide the close button
 * (Windows only). Built into libUSER32.so beside the exe; both answer 0 and change nothing. */
int GetSystemMenu(int hwnd, int bRevert) { return 0; }
int RemoveMenu(int hMenu, int nPosition, int wFlags) { return 0; }
