/* Stand-in for Windows' uxtheme.dll, built as libuxtheme.so beside the exe so that Mono finds it
   for MagicForms.MainMenu's DllImport. There is no Windows theme here, so the app is never themed. */
int IsAppThemed(void)
{
    return 0;
}
