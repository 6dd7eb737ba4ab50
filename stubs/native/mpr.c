/* Stand-in for WNetGetConnectionA of the Windows DLL mpr.dll, which the main program calls to
 * show the server behind the open database's drive. Windows DLLs don't exist here;
 * ZalvoNia2.exe.config maps mpr.dll to this library (Mono <dllmap>).
 * Signature as the program's Declare marshals it: two ANSI string buffers (ByVal String) and the
 * buffer length as a ByRef Long, returning a Long.
 * This machine has no redirected drive letters: a drive name ("X:") is not connected, anything
 * else is not a device name. The remote name buffer is left as the caller gave it. */

#define ERROR_BAD_DEVICE     1200
#define ERROR_NOT_CONNECTED  2250

long long WNetGetConnectionA(const char *localName, char *remoteName, long long *remoteLength)
{
    (void)remoteName;
    (void)remoteLength;
    if (localName && ((localName[0] | 0x20) >= 'a' && (localName[0] | 0x20) <= 'z')
        && localName[1] == ':' && localName[2] == '\0')
        return ERROR_NOT_CONNECTED;
    return ERROR_BAD_DEVICE;
}
