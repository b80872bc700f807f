/* Stand-in for the Windows desktop compositor's dwmapi.dll, built as libdwmapi.so: only the three
   functions that AeroForm calls. There is no compositor on this display, so composition is off and
   nothing changes. Each returns 0: Mono frees the result of the PreserveSig:=False declarations
   as a pointer, so any other value would crash the process. */
int DwmIsCompositionEnabled(int *enabled)
{
    *enabled = 0;
    return 0;
}

int DwmEnableComposition(int enable)
{
    return 0;
}

int DwmExtendFrameIntoClientArea(void *hwnd, void *margins)
{
    return 0;
}
