/*
 * Stand-in for user32.dll's HideCaret, which frmCHGHEX calls to hide the caret of a field
 * that is not the input. Mono draws its own caret and has no Win32 caret, so this only
 * answers success. App.config maps user32.dll to this library, built with gcc beside CHGHEX.exe.
 */
int HideCaret(void *hwnd)
{
    (void)hwnd;
    return 1;
}
