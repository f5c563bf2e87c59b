/*
 * Stand-in for the Windows shell's shell32.dll: only ExtractIconEx, which src/Main.vb declares.
 * Reading icons out of Windows executables is the Windows shell's work; this stand-in reports
 * that the file holds no icon and fills no handle, so the program shows the row without one.
 * Built into libshell32.so, which Mono finds on LD_LIBRARY_PATH for Lib "shell32.dll".
 */
int ExtractIconEx(const char *file, int index, void **large, void **small, unsigned int count)
{
    (void)file; (void)index; (void)large; (void)small; (void)count;
    return 0;
}
