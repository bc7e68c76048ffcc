/*
 * Stands in for the ReleaseCapture entry of Windows' user32.dll when the program runs under Mono,
 * where user32.dll has no such entry and the call throws EntryPointNotFoundException.
 * Under Mono the Windows Forms layer drops the mouse capture itself when the button is released,
 * so no capture is left for this call to release: it succeeds (TRUE), as on Windows.
 *
 * Built by PenProfiler.vbproj into libuser32stub.so next to the program; the program's app.config
 * maps the ReleaseCapture entry of user32.dll to it with a Mono <dllmap>/<dllentry>. Mono then
 * looks up every user32.dll entry of the program in this library, so it is linked against Mono's
 * own user32 support library (libMonoSupportW.so): the other entries, such as SendMessage, are found
 * there through this library's dependency and behave as without the map.
 */
int ReleaseCapture(void)
{
    return 1;
}
