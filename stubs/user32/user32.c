/* A stand-in for Windows' user32.dll, built where the program is not built on Windows: Mono looks
   for it as libuser32.dll.so beside the executable. It holds the two functions that Form1 declares,
   with their signatures; there is no Windows message loop behind them, so the window does not move. */

int ReleaseCapture(void)
{
    return 1;
}

int SendMessage(void *hWnd, int msg, int wParam, int lParam)
{
    return 0;
}
