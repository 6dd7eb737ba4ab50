/* Stand-in for IsOS of the Windows DLL shlwapi.dll (ordinal #437), which the main program
 * calls through OS.IsWindowsServer at start. Windows DLLs don't exist here; ZalvoNia2.exe.config
 * maps shlwapi.dll to this library and the name "#437" to IsOS (Mono <dllmap>/<dllentry>).
 * This machine runs no Windows at all, so no IsOS condition (OS_ANYSERVER included) holds. */

int IsOS(int os)
{
    (void)os;
    return 0; /* FALSE */
}
