/* Stand-in for dyndlg.dll, the licensing library's dialog DLL (Clp.OpenDb). It shows no dialog
 * and answers as a dialog that was closed. */
int OpenDb(int hInst, int hWnd, int dialog)
{
    (void)hInst; (void)hWnd; (void)dialog;
    return 0;
}
