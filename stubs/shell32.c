/*
 * Stand-in for the Windows shell32.dll, so that ClsComFileInfo's SHGetFileInfo declaration loads
 * under Mono on Linux. Linux has no shell icon associations: it answers 0 ("no associated icon"),
 * and the program then shows its generic file image.
 * Build: gcc -shared -fPIC -o stubs/libshell32.so stubs/shell32.c
 */
void *SHGetFileInfo(const char *pszPath, int dwFileAttributes, void *psfi, int cbFileInfo, int uFlags)
{
    return 0;
}
