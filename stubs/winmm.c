/* Stand-in for Windows' winmm.dll, built as libwinmm.so beside ZALTAZO.exe so that Mono finds it.
 * It exports only PlaySoundA, which FrmMessageBox calls before a message box is shown. There is
 * no sound device to play on here, so the call reports success and plays nothing. */

int PlaySoundA(const char *lpszName, int hModule, int dwFlags)
{
    (void)lpszName;
    (void)hModule;
    (void)dwFlags;
    return 1;
}
